' Implements a desktop-style shortcut as a WinForms control: a 40x40 icon (PictureBox) and a
' caption (Label) placed on a host panel, with drag, double-click, context menu and tooltip
' handling, plus persistence of its fields to table dbCONF_ACCESODIREC. Callers set the properties
' first, because addControl reads the name for the caption and IdFile_ or Archivo_ for the icon.
' Guardar then inserts or updates depending on whether Id_ is already positive. Id_ also gates
' deletion, and btndown and cor carry drag state between the mouse handlers shared by both child
' controls.
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Linq
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace WELRAVIA
Public Class CLS_AccesoDirecto
    Inherits Control
#Region "Declaraciones miembro"

    ''' <summary>
    ''' Set by a non-right MouseDown and cleared by MouseUp and by a double-click; MouseMove drags
    ''' only while it is True.
    ''' </summary>
    Private btndown As Boolean = False
    Private HostPanel_ As Panel
    ''' <summary>
    ''' Pointer position at the moment of the press, in the client coordinates of the pressed child;
    ''' MouseMove measures the drag offset from it.
    ''' </summary>
    Private cor As Point
    ''' <summary>
    ''' Its items are added in addControl, and it is shown on a right-button press over either
    ''' child.
    ''' </summary>
    Private ContextMenu1 As New ContextMenu
    Private IDlabel As Label
    Private picIcono As PictureBox

    Public Event Mi_DobleClick(ByVal Sender As Object, ByVal E As EventArgs)
    Public Event BorrarClick(ByVal Sender As Object, ByVal E As EventArgs)

#End Region

    Private Id_ As Integer
    Private Nombre_ As String = ""
    Private Descripcion_ As String = ""
    Private Archivo_ As String = ""
    Private Filename_ As String = ""
    Private Parametros_ As String = ""
    Private IdFile_ As Integer
    Private CoordX_ As Integer
    Private CoordY_ As Integer

    ''' <summary>
    ''' Read from the global login when the instance is created; it is saved with each row and is
    ''' the filter used by GetAllAccesosDirectosbyUser.
    ''' </summary>
    Private Usuario_ As String = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login

    ''' <summary>
    ''' Created in addControl; Deshabilitar, CambiaPosicion and the handlers assume addControl has
    ''' already run, otherwise they hit Nothing and their catch blocks only show a message.
    ''' </summary>
    Private Label As Label
    Private picBox As PictureBox
    Private tTip As ToolTip

    ''' <summary>
    ''' Zero or less means the shortcut has no row yet: Guardar inserts in that case, and update_,
    ''' delete_ and BorraControl do nothing.
    ''' </summary>
    Public Property ID() As Int32
        Get
            Return Id_
        End Get
        Set(value As Int32)
            Id_ = value
        End Set
    End Property

    Public Property NOMBRE() As String
        Get
            Return Nombre_
        End Get
        Set(ByVal Value As String)
            Nombre_ = Value
        End Set
    End Property

    Public Property DESCRIPCION() As String
        Get
            Return Descripcion_
        End Get
        Set(ByVal Value As String)
            Descripcion_ = Value
        End Set
    End Property

    Public Property ARCHIVO() As String
        Get
            Return Archivo_
        End Get
        Set(ByVal Value As String)
            Archivo_ = Value
        End Set
    End Property

    Public Property FILENAME() As String
        Get
            Return Filename_
        End Get
        Set(ByVal Value As String)
            Filename_ = Value
        End Set
    End Property

    Public Property PARAMETROS() As String
        Get
            Return Parametros_
        End Get
        Set(ByVal Value As String)
            Parametros_ = Value
        End Set
    End Property

    Public Property IDFILE() As Int32
        Get
            Return IdFile_
        End Get
        Set(ByVal Value As Int32)
            IdFile_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Only stored and saved; addControl and CambiaPosicion take their position from the argument,
    ''' and dragging does not change these values.
    ''' </summary>
    Public Property COORDX() As Int32
        Get
            Return CoordX_
        End Get
        Set(ByVal Value As Int32)
            CoordX_ = Value
        End Set
    End Property

    Public Property COORDY() As Int32
        Get
            Return CoordY_
        End Get
        Set(ByVal Value As Int32)
            CoordY_ = Value
        End Set
    End Property

    Public Property USUARIO() As String
        Get
            Return Usuario_
        End Get
        Set(ByVal Value As String)
            Usuario_ = Value
        End Set
    End Property

    ''' <summary>
    ''' HostPanel is late-bound, so any object with a Controls collection works for the Add calls,
    ''' though the field assignment expects a Panel. Layout example: Coordenadas (10,20) puts the
    ''' 40x40 icon at (40,20) and the 100-wide caption at (10,64), so the icon sits centered over
    ''' the caption (30 + 40 + 30).
    ''' </summary>
    Public Sub addControl(ByVal HostPanel As Object, ByVal Coordenadas As Point)
        Try
            HostPanel_ = HostPanel
            Me.Tag = "Acceso_Directo"

            Label = New Label()
            picBox = New PictureBox()
            tTip = New ToolTip()
            AddHandler picBox.DoubleClick, AddressOf DoubleClickEvent
            AddHandler Label.DoubleClick, AddressOf DoubleClickEvent

            AddHandler picBox.MouseDown, AddressOf MouseDownEvent
            AddHandler Label.MouseDown, AddressOf MouseDownEvent

            AddHandler picBox.MouseUp, AddressOf MouseUpEvent
            AddHandler Label.MouseUp, AddressOf MouseUpEvent

            AddHandler picBox.MouseMove, AddressOf MouseMoveEvent
            AddHandler Label.MouseMove, AddressOf MouseMoveEvent

            AddHandler picBox.Click, AddressOf EventoClick
            AddHandler Label.Click, AddressOf EventoClick

            AddHandler picBox.MouseHover, AddressOf EventoMouseOver
            AddHandler Label.MouseHover, AddressOf EventoMouseOver

            Me.Location = Coordenadas
            With picBox
                .Location = New Point(Coordenadas.X + 30, Coordenadas.Y)
                .BackColor = Color.White
                .BorderStyle = BorderStyle.FixedSingle
                ' The icon is resolved once here, so IdFile_ and Archivo_ must already hold their
                ' final values.
                .Image = obten_Imagen()
                .Size = New Size(40, 40)
                .SizeMode = PictureBoxSizeMode.StretchImage
            End With
            ' Point is a structure passed ByVal, so moving it down by the icon height plus a
            ' 4-pixel gap does not change the caller's point.
            Coordenadas.Y = Coordenadas.Y + picBox.Height + 4

            With Label
                .Location = Coordenadas
                .ForeColor = Color.White
                .BackColor = Color.FromKnownColor(KnownColor.Transparent)
                .Text = Nombre_
                .TextAlign = ContentAlignment.TopCenter
                .Size = New Size(100, 32)
                .Font = New Font("Arial Narrow", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            End With

            Me.Cursor = Cursors.Hand

            HostPanel.Controls.Add(Label)
            HostPanel.Controls.Add(picBox)
            HostPanel.Controls.Add(Me)

            ' Abrir reuses DoubleClickEvent, so the menu raises Mi_DobleClick exactly like a
            ' double-click; index 0 is Abrir only because the menu starts empty.
            ContextMenu1.MenuItems.Add("&Abrir", New EventHandler(AddressOf DoubleClickEvent))
            ContextMenu1.MenuItems(0).DefaultItem = True
            ContextMenu1.MenuItems.Add("&Eliminar", New EventHandler(AddressOf BorraControl))
            ContextMenu1.MenuItems.Add("-")
            ContextMenu1.MenuItems.Add("&Propiedades", New EventHandler(AddressOf PropiedadesClickEvent))
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función addControl({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function insert_() As Int32
        Try
            Dim sSql As String = "INSERT INTO dbCONF_ACCESODIREC (" &
                "NOMBRE, DESCRIPCION, ARCHIVO, FILENAME, PARAMETROS, IDFILE, COORDX, COORDY, USUARIO" &
                ") VALUES (" &
                "'" & Replace(Nombre_, "'", "''") & "', '" & Replace(Descripcion_, "'", "''") & "', '" & Replace(Archivo_, "'", "''") & "', '" & Replace(Filename_, "'", "''") & "', '" & Replace(Parametros_, "'", "''") & "', " & IdFile_ & ", " & CoordX_ & ", " & CoordY_ & ", '" & Replace(Usuario_, "'", "''") & "');" &
                " SELECT @@IDENTITY As 'Identity'"

            Return SqlHelper.ExecuteScalar(sSql, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("Error en el método insert: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose ID equals Id_. When Id_ is not positive, nothing is
    ''' sent and 0 is returned. Guardar ignores the return value.
    ''' </summary>
    Public Function update_() As Int32
        Try
            If Id_ > 0 Then
                Dim sSQL As String = "UPDATE dbCONF_ACCESODIREC SET " _
                            & "NOMBRE = '" & Replace(Nombre_, "'", "''") & "', " _
                            & "DESCRIPCION = '" & Replace(Descripcion_, "'", "''") & "', " _
                            & "ARCHIVO = '" & Replace(Archivo_, "'", "''") & "', " _
                            & "FILENAME = '" & Replace(Filename_, "'", "''") & "', " _
                            & "PARAMETROS = '" & Replace(Parametros_, "'", "''") & "', " _
                            & "IDFILE = " & IdFile_ & ", " _
                            & "COORDX = " & CoordX_ & ", " _
                            & "COORDY = " & CoordY_ & ", " _
                            & "USUARIO = '" & Replace(Usuario_, "'", "''") & "' " _
                            & "WHERE ID = " & Id_

                Return SqlHelper.ExecuteScalar(sSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en el método Update: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Removes the row only when Id_ is positive; the on-screen controls are removed separately by
    ''' BorraControl.
    ''' </summary>
    Public Function delete_() As Int32
        Try
            If Id_ > 0 Then
                Dim sSQL As String = "DELETE dbCONF_ACCESODIREC WHERE ID = " & Id_
                Return SqlHelper.ExecuteScalar(sSQL, LORVAVEX.EVRERA.[GLOBAL].CONFIG.CONN_STRING_SIST)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en el método Update: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' After an insert, the returned key is kept in Id_, so the next Guardar updates the same row
    ''' instead of adding another. If the insert fails, insert_ returns 0, Id_ stays 0, and a later
    ''' call tries the insert again. Example: a new shortcut returns, say, key 17 on the first call
    ''' and 17 again after the update on the second call.
    ''' </summary>
    Public Function Guardar() As Int32
        Try
            If Id_ > 0 Then
                update_()
            Else
                Id_ = insert_()
            End If

            Return Id_
        Catch ex As Exception
            MessageBox.Show("Error en la función Guardar(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Only the two children are disabled; the control itself and its context menu are left as they
    ''' are.
    ''' </summary>
    Public Sub Deshabilitar()
        Try
            picBox.Enabled = False
            Label.Enabled = False

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función Deshabilitar({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing btndown keeps a press that ended in a double-click from leaving a drag active. The
    ''' event is raised with this control as sender, whether it came from the icon, the caption or
    ''' the Abrir item.
    ''' </summary>
    Private Sub DoubleClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        btndown = False
        RaiseEvent Mi_DobleClick(Me, e)

    End Sub

    Private Sub MouseDownEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Reads the static button state instead of e.Button. A right press only opens the menu at
        ' the pointer, relative to the pressed child, and never starts a drag.
        If Control.MouseButtons = Windows.Forms.MouseButtons.Right Then
            ContextMenu1.Show(CType(sender, Control), sender.PointToClient(Control.MousePosition))
        Else
            btndown = True
            cor = sender.PointToClient(Control.MousePosition)
        End If
    End Sub

    Private Sub MouseUpEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        btndown = False

    End Sub

    ''' <summary>
    ''' Both children move by the pointer's offset from the press point, measured in the sender's
    ''' own client coordinates. Because the sender moves with the pointer, each event applies only
    ''' the increment. Example: press at (5,5) in the icon and move to (8,7): both shift by (3,2),
    ''' and the pointer is again at (5,5) in the icon. The control's own Location is not changed.
    ''' </summary>
    Private Sub MouseMoveEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        If btndown Then
            Dim p As Point = sender.PointToClient(Control.MousePosition)
            Dim x As Integer = p.X - cor.X
            Dim y As Integer = p.Y - cor.Y

            p = picBox.Location
            p.X = p.X + x
            p.Y = p.Y + y
            picBox.Location = p

            p = Label.Location
            p.X = p.X + x
            p.Y = p.Y + y
            Label.Location = p

        End If
    End Sub

    ''' <summary>
    ''' Reached from the Eliminar menu item. Only saved shortcuts (Id_ &gt; 0) can be deleted, and
    ''' only after a Yes answer. The database row goes first, then the three controls leave the
    ''' panel and are disposed.
    ''' </summary>
    Private Sub BorraControl(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Id_ > 0 Then
                ' MessageBox.Show returns a DialogResult, which is held as an Integer and compared
                ' with DialogResult.Yes.
                Dim rta_ As Integer = MessageBox.Show("¿Desea eliminar permanentemente el acceso directo?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If rta_ = DialogResult.Yes Then
                    delete_()
                    'Elimina de Panel dos controles antes de la llamada a la funcion de eliminar control (Label y PictureBox) y el mismo control
                    HostPanel_.Controls.Remove(Me.Label)
                    HostPanel_.Controls.Remove(Me.picBox)
                    HostPanel_.Controls.Remove(Me)

                    ' The image reference is taken before the PictureBox is disposed so the image
                    ' can be disposed on its own afterwards.
                    Dim imgIcono_ As Image = Me.picBox.Image
                    Me.picBox.Dispose()
                    Me.Label.Dispose()
                    If imgIcono_ IsNot Nothing Then imgIcono_.Dispose()

                    ' Disposes this control last, after its children and icon are gone; the
                    ' instance must not be used after this.
                    Dispose()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función BorraControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub RenameControl(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Id_ > 0 Then
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función BorraControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Selects both children in turn, with the caption last.
    ''' </summary>
    Private Sub EventoClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            picBox.Select()
            Label.Select()
        Catch ex As Exception
            MessageBox.Show("Error en la función EventoClick(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same layout as addControl: the icon is 30 pixels to the right and the caption 44
    ''' pixels below. Example: (0,0) places the icon at (30,0) and the caption at (0,44). Neither
    ''' Me.Location nor COORDX and COORDY change.
    ''' </summary>
    Public Sub CambiaPosicion(ByVal Coordenadas As Point)
        Try
            picBox.Location = New Point(Coordenadas.X + 30, Coordenadas.Y)
            Coordenadas.Y = Coordenadas.Y + picBox.Height + 4
            Label.Location = Coordenadas

        Catch ex As Exception
            MessageBox.Show("Error en la función CambiaPosicion(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog receives this instance itself as Acceso, so anything it assigns lands directly on
    ''' these properties. The form is disposed as soon as the modal dialog closes.
    ''' </summary>
    Private Sub PropiedadesClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        Try
            With New frmConfigAccesoDirecto
                .Acceso = Me
                .ShowDialog()
                .Dispose()
            End With

        Catch ex As Exception
            MessageBox.Show("Error en la función PropiedadesClickEvent(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip text is reassigned on every hover from the current Descripcion_, so a changed
    ''' description shows on the next hover. ShowAlways lets it appear even when the form is not
    ''' active.
    ''' </summary>
    Private Sub EventoMouseOver(ByVal sender As Object, ByVal e As EventArgs)
        Try
            With tTip
                .ShowAlways = True
            End With

            tTip.SetToolTip(CType(sender, Control), Me.Descripcion_)

        Catch ex As Exception
            MessageBox.Show("Error en la función EventoMouseOver(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the query fails, including when UserName is Nothing, because Trim then
    ''' throws. This reads through WelraviaConnectionString, while the save methods use
    ''' CONN_STRING_SIST.
    ''' </summary>
    Public Shared Function GetAllAccesosDirectosbyUser(ByVal UserName As String) As DataTable
        Dim dt_Catalog As DataTable = Nothing
        Try
            Dim sql_select As String
            ' The user name is trimmed and its quotes are doubled before it is compared with the
            ' USUARIO column.
            sql_select = String.Format("SELECT * FROM dbCONF_ACCESODIREC WHERE USUARIO = '{0}' ;", Replace(UserName.Trim, "'", "''"))

            Dim dt_Results As DataTable = SqlHelper.ExecuteDatatable(sql_select, LORVAVEX.EVRERA.[GLOBAL].CONFIG.WelraviaConnectionString)

            dt_Catalog = dt_Results

        Catch ex As Exception
            MessageBox.Show(String.Format("GetAllAccesosDirectosbyUser({0}): {1}", ex.TargetSite.Name, ex.Message))
        End Try
        Return dt_Catalog
    End Function


    ''' <summary>
    ''' Picks the icon from two sources. When IdFile_ is positive, the file's TIPO01 value is turned
    ''' into a type name, and the name selects an embedded resource. Unknown types try
    ''' ExtraerImagenIcono on the ARCHIVO01 path. Otherwise Archivo_ is used. Each branch falls back
    ''' to help_32.png. If any step throws, for example when a resource name is not found and the
    ''' stream is Nothing, the message is shown and Nothing is returned.
    ''' </summary>
    Public Function obten_Imagen() As Image
        Dim Img_ As Image = Nothing
        Dim Tipo_ As String
        Try
            If IdFile_ > 0 Then
                Dim dtItemFile As DataTable = CLS_ITEMS_FILE.GetAllFiles_(IdFile_)
                If dtItemFile IsNot Nothing AndAlso dtItemFile.Rows.Count > 0 AndAlso Not IsDBNull(dtItemFile.Rows(0)("TIPO01")) Then
                    Tipo_ = CLS_ITEMS.GetTipoArchivobyId_(dtItemFile.Rows(0)("TIPO01"))
                    ' The match is on the trimmed, upper-cased name, so "book" and " BOOK " select
                    ' the same icon; REPORTE and ERPT share one image, and so do TABLA and SUBSET.
                    Select Case Tipo_.Trim.ToUpper
                        ' Resource names must match the embedded names exactly, including the
                        ' LORVAVEX prefix.
                        Case "BOOK" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.book_32.png"))
                        Case "REPORTE" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.stats_32.png"))
                        Case "ERPT" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.stats_32.png"))
                        Case "VISTA" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.Vista.jpg"))
                        Case "TABLERO" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.Tablero2.gif"))
                        Case "WEB" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.internet.jpg"))
                        Case "IMPORTAR" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.import.gif"))
                        Case "TABLA", "SUBSET" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.TableInput.gif"))
                        Case "LISTA" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.TaskList.gif"))
                        Case "REF_WS" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.RefreshWS.png"))
                        Case "TAB_EX" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.TableroExcel.jpg"))
                        Case "CALCS" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.recalculate.jpg"))
                        Case "MOD_WS" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.ReplaceTables.gif"))
                        Case "DELREC" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.deleteRows.jpg"))
                        Case "ACT_BV" : Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.Update_BookVirtual.jpg"))
                        Case Else
                            ' Types with no built-in image fall back to an icon drawn from the
                            ' stored file path, and to the help icon when that path is blank or
                            ' yields Nothing.
                            If dtItemFile.Rows(0)("ARCHIVO01").ToString.Trim <> String.Empty Then
                                Dim img As Image = ExtraerImagenIcono(dtItemFile.Rows(0)("ARCHIVO01").ToString.Trim)
                                If img IsNot Nothing Then
                                    Img_ = img
                                Else
                                    Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.help_32.png"))
                                End If
                            Else
                                Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.help_32.png"))
                            End If

                    End Select
                Else
                    ' Reached when the file lookup returns no table, no rows or a null TIPO01.
                    Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.help_32.png"))
                End If

            Else
                ' Without a file record, the shortcut's own Archivo_ path is the only icon source.
                If Archivo_.Trim <> String.Empty Then
                    Dim img As Image = ExtraerImagenIcono(Archivo_)
                    If img IsNot Nothing Then
                        Img_ = img
                    Else
                        Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.help_32.png"))
                    End If
                Else
                    Img_ = Image.FromStream(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("LORVAVEX.help_32.png"))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función obten_Imagen(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Img_
    End Function


End Class


End Namespace
