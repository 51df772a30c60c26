' Lets the user create or edit a shortcut that points either to an option from the system menu or
' to a personal file on disk. The first time the form is activated, it loads the user's
' permissions and menu. If Acceso is set, it fills the fields from that shortcut. It builds the
' option tree recursively with setMenu_, and for a system shortcut it reselects the stored option
' through buscaNodo. Saving checks the name first, then the chosen mode, and copies the fields and
' Coord into the shortcut object before calling Guardar. Acceso, Coord and HostPanel are read
' during activation and saving, so they must be set before the form is shown.
#Region " Imports "
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
#End Region

Namespace WELRAVIA
Public Class frmConfigAccesoDirecto
    Inherits System.Windows.Forms.Form

#Region " Variables Locales "
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag makes the loading work
    ''' happen only on the first activation.
    ''' </summary>
    Private Inicio_ As Boolean = True
    ''' <summary>
    ''' Used only to decide whether the user has any permissions at all; if it is empty or has no
    ''' rows, the form closes.
    ''' </summary>
    Private dtPermisos As DataTable
    ''' <summary>
    ''' Holds the IDFILE of the shortcut being edited so the matching tree node can be found once
    ''' the tree is built.
    ''' </summary>
    Private idFile_ As Integer
#End Region

#Region " Propiedades Públicas "
    ''' <summary>
    ''' Receives the id returned by Guardar, so after a successful save ID exposes the stored key.
    ''' </summary>
    Private id_ As Integer
    Public Property ID() As Integer
        Get
            Return id_
        End Get
        Set(ByVal Value As Integer)
            id_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Location of the shortcut; saved as COORDX/COORDY and passed to addControl.
    ''' </summary>
    Private coord_ As System.Drawing.Point
    Public Property Coord() As System.Drawing.Point
        Get
            Return coord_
        End Get
        Set(ByVal Value As System.Drawing.Point)
            coord_ = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only; it is used only after a successful save, and nothing is added when it is
    ''' Nothing.
    ''' </summary>
    Private hostPanel_ As Panel
    Public WriteOnly Property HostPanel() As Panel
        Set(ByVal Value As Panel)
            hostPanel_ = Value
        End Set
    End Property
    ''' <summary>
    ''' When this is set before activation, the form opens in edit mode. When it is Nothing,
    ''' btnGuardar_Click creates a new object.
    ''' </summary>
    Private AccesoDirecto As CLS_AccesoDirecto
    Public Property Acceso() As CLS_AccesoDirecto
        Get
            Return AccesoDirecto
        End Get
        Set(ByVal Value As CLS_AccesoDirecto)
            AccesoDirecto = Value
        End Set
    End Property
#End Region

    Private Sub frmConfigAccesoDirecto_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Inicio_ Then
                Inicio_ = False
                Cursor = Cursors.WaitCursor
                Me.grpBotones.Enabled = False
                ' Lets the wait cursor and the disabled buttons repaint before the menu and
                ' permission queries run.
                Application.DoEvents()

                Dim clsPermisos As New CLS_MenuPermitions()
                dtPermisos = clsPermisos.GetAllUserPermitions(gUsuario.Iniciales, gUsuario.PositionCode, gUsuario.GroupCode)

                Dim objMenu As New CLS_MENU()
                Dim dtMenu As DataTable = objMenu.GetMenuForUser(gUsuario)

                If Not AccesoDirecto Is Nothing Then
                    'Existe un acceso directo, lo llenamos para editarlo
                    With AccesoDirecto
                        ' In edit mode the shortcut type cannot be switched between system and
                        ' personal.
                        Me.grpTipo.Enabled = False

                        Me.txtNombreAcceso.Text = .NOMBRE
                        Me.txtDescripcion.Text = .DESCRIPCION

                        ' An IDFILE greater than 0 marks a shortcut to a system option; any other
                        ' value is treated as a personal file.
                        If .IDFILE > 0 Then
                            'Archivo Existente
                            Me.rdbSistema.Checked = True

                            ' Storing the id in the Tag lets the shortcut be saved again without
                            ' picking the node a second time, because btnGuardar_Click reads this
                            ' Tag.
                            Me.txtOpcion.Tag = .IDFILE

                            idFile_ = .IDFILE
                        Else
                            'Archivo Personal
                            Me.rdbPersonal.Checked = True

                            Me.txtAccesoDirecto.Text = .ARCHIVO
                            'Buscamos el icono
                            ExtraerIcono(.ARCHIVO, imgImagenAccesoDirecto)
                        End If
                    End With
                End If

                ' With no permission rows, the form warns the user and disposes itself without
                ' building the tree.
                If Not dtPermisos Is Nothing AndAlso dtPermisos.Rows.Count > 0 Then
                    ' The root node uses image 0 and Tag 0. ValidaOpcionSistema therefore treats
                    ' it as a folder, and buscaNodo does not expand it.
                    Dim Nodo As New TreeNode("Menu Principal", 0, 0)

                    Nodo.Tag = 0
                    Me.tvOpciones.Nodes.Add(Nodo)

                    ' Starts from parent id 0, so only menu rows whose IdPadre00 is 0 hang
                    ' directly under the root.
                    setMenu_(0, dtMenu, Nodo)

                    Me.tvOpciones.TopNode.Expand()

                    If Not AccesoDirecto Is Nothing Then
                        If Me.rdbSistema.Checked Then
                            'Buscamos la opcion de menu del sistema
                            Dim Nodito As TreeNode

                            ' The search runs only after the whole tree exists, because nodes are
                            ' created only by setMenu_.
                            Nodito = buscaNodo(Me.tvOpciones.TopNode, idFile_)

                            If Not Nodito Is Nothing Then
                                ' The tree gets focus so that the selected node shows as
                                ' highlighted.
                                Me.tvOpciones.Select()

                                Me.tvOpciones.ExpandAll()

                                Me.tvOpciones.SelectedNode = Nodito
                            End If
                        End If
                    End If
                Else
                    MessageBox.Show("El usuario no tiene por lo pronto acceso a ninguna opción del sistema, favor de revisar los permisivos", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    MyBase.Dispose()
                End If
            End If
        Catch exc As Exception
            MessageBox.Show("Error en la función frmConfigAccesoDirecto_Activated(" & exc.TargetSite.Name & "): " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally block runs on every activation, not only the first, so the buttons are
            ' re-enabled and the cursor reset each time.
            Me.grpBotones.Enabled = True
            Cursor = Cursors.Default
            Application.DoEvents()
        End Try
    End Sub

#Region " Botones/Tabs "
    Private Sub btnAccesoDirecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAccesoDirecto.Click
        Try
            Using openFile As New OpenFileDialog()
            openFile.Title = "Seleccione el Archivo del que desea cear un acceso directo"
            openFile.Filter = "Todos los ficheros (*.*)|*.*"
            ' On Cancel the previous path and icon stay as they were.
            If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtAccesoDirecto.Text = openFile.FileName

                'Buscamos el icono en el archivo
                ExtraerIcono(Me.txtAccesoDirecto.Text, imgImagenAccesoDirecto)
            End If
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("btnAccesoDirecto_Click : {0}", ex.Message))
        End Try
    End Sub
    Private Sub btnGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        Dim nuevo As Boolean = True

        Try
            ' The nuevo flag is set to False only when the shortcut object is created here. The
            ' later Not nuevo branch therefore runs for shortcuts created in this form.
            If AccesoDirecto Is Nothing Then
                AccesoDirecto = New CLS_AccesoDirecto()
                nuevo = False
            End If

            ' The name is checked before any field is copied, so a failed check leaves the
            ' shortcut object unchanged.
            If ValidaGeneral() Then
                With AccesoDirecto
                    .NOMBRE = Me.txtNombreAcceso.Text.Trim
                    .DESCRIPCION = Me.txtDescripcion.Text.Trim
                    .COORDX = coord_.X
                    .COORDY = coord_.Y
                    If Me.rdbPersonal.Checked Then
                        'archivo Personal
                        If ValidaOpcionPersonal() Then
                            .ARCHIVO = Me.txtAccesoDirecto.Text.Trim
                            ' Takes the text after the last backslash. For example, in
                            ' C:\Datos\informe.xlsx the last backslash is at position 9, so Mid
                            ' starts at 10 and gives informe.xlsx. A path with no backslash makes
                            ' InStrRev return 0, so the whole text is kept.
                            .FILENAME = Mid(Me.txtAccesoDirecto.Text.Trim, InStrRev(Me.txtAccesoDirecto.Text.Trim, "\") + 1)
                        Else
                            Exit Sub
                        End If
                    Else
                        'Opcion predeterminada
                        If ValidaOpcionSistema() Then
                            ' The Tag holds either an idItem from the selected tree node or the
                            ' IDFILE loaded in edit mode.
                            .IDFILE = CType(Me.txtOpcion.Tag, Integer)
                        Else
                            Exit Sub
                        End If
                    End If

                    id_ = .Guardar()

                    ' Only a positive id counts as saved. On failure the form stays open so the
                    ' user can retry.
                    If id_ > 0 Then
                        If Not nuevo Then
                            'Actualizamos la propiedad del acceso 
                            If Not hostPanel_ Is Nothing Then
                                ' Places the shortcut on the host panel at the same coordinates
                                ' that were saved.
                                .addControl(hostPanel_, coord_)
                            End If
                        End If

                        MessageBox.Show("Acceso directo grabado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' Disposing closes the form after the success message.
                        MyBase.Dispose()
                    Else
                        MessageBox.Show("No fue posible guardar el acceso directo", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End With
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("Error en la función btnGuardar_Click({0}): {1}", exc.TargetSite.Name, exc.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Controles "
    Private Sub tvOpciones_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvOpciones.AfterSelect
        Try
            If Not Me.tvOpciones.SelectedNode Is Nothing Then
                Me.txtOpcion.Text = Me.tvOpciones.SelectedNode.Text

                ' A name the user has already typed is kept; only an empty name is replaced by the
                ' option's text.
                If String.IsNullOrEmpty(Me.txtNombreAcceso.Text.Trim) Then
                    Me.txtNombreAcceso.Text = Me.tvOpciones.SelectedNode.Text
                End If

                ' Copies the node's idItem, which is later converted to IDFILE when saving.
                Me.txtOpcion.Tag = Me.tvOpciones.SelectedNode.Tag

                ' Image index 0 is the folder image set by setMenu_ and by the root node; any
                ' other index is shown as an application.
                Me.txtTipo.Text = IIf(Me.tvOpciones.SelectedNode.ImageIndex = 0, "FOLDER", "APLICACION")
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("Error en la función tvOpciones_AfterSelect({0}): {1}", exc.TargetSite.Name, exc.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub rdbPersonal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPersonal.CheckedChanged
        ' Handling only rdbPersonal covers both states: checked brings the personal panel to the
        ' front, and unchecked brings the system panel to the front.
        If CType(sender, RadioButton).Checked Then
            Me.pnlOpcionPersonal.BringToFront()
        Else
            Me.pnlOpcionSistema.BringToFront()
        End If
    End Sub
#End Region

#Region " Procedimientos y Funciones "
    ''' <summary>
    ''' Adds to Nodo every menu row whose parent is idP, recursing into folder rows to build the
    ''' full tree depth-first.
    ''' </summary>
    Private Sub setMenu_(ByVal idP As Integer, ByVal dtMenu As DataTable, ByVal Nodo As TreeNode)
        Dim ArchivoHelp As String = ""
        Dim dtFile As DataTable
        Dim rawRow As DataRow
        Dim idItem As Integer
        Dim TipoArchivo As String = "A"

        Try
            If Not dtMenu Is Nothing Then
                'Buscamos los menus que dependen del menu principal
                Dim rawRows() As DataRow = dtMenu.Select(String.Format("{0} = {1}", "IdPadre00", idP), "Claves00", DataViewRowState.CurrentRows)

                If Not rawRows Is Nothing AndAlso rawRows.Length > 0 Then
                    Dim NodoTmp As TreeNode

                    For Each rawRow In rawRows
                        'Recorremos los subnodos para checar en cada uno de ellos si dependen de ellos 
                        idItem = CInt(rawRow("ID"))
                        ' ACTIVA00 true means the row points to a file; false means a folder,
                        ' which is expanded through recursion.
                        If CBool(rawRow("ACTIVA00")) Then
                            'Archivo Existente, Funcionalidad del Sistema
                            dtFile = CLS_ITEMS_FILE.GetAllFiles_(idItem)
                            ' When there is no file row or TIPO01 is null, the option gets the
                            ' personal-book image 6.
                            If Not dtFile Is Nothing AndAlso dtFile.Rows.Count > 0 AndAlso Not IsDBNull(dtFile.Rows(0)("TIPO01")) Then
                                ArchivoHelp = CLS_ITEMS.GetTipoArchivobyId_(CInt(dtFile.Rows(0)("TIPO01")))

                                ' Each known file type maps to a fixed image index; several types
                                ' share an index, for example REPORTE and ERPT both use 3.
                                Select Case ArchivoHelp.Trim.ToUpper
                                    Case "BOOK"
                                        'Libro de Estados Financieros
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 2, 2)
                                    Case "TABLA", "SUBSET"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 9, 9)
                                    Case "REPORTE"
                                        'Reporte del Estudiador
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 3, 3)
                                    Case "ERPT"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 3, 3)
                                    Case "VISTA"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 4, 4)
                                    Case "TABLERO"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 5, 5)
                                    Case "WEB"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 7, 7)
                                    Case "IMPORTAR"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 8, 8)
                                    Case "LISTA"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 10, 10)
                                    Case "REF_WS"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 11, 11)
                                    Case "TAB_EX"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 12, 12)
                                    Case "CALCS"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 13, 13)
                                    Case "MOD_WS"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 14, 14)
                                    Case "DELREC"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 15, 15)
                                    Case "ACT_BV"
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 16, 16)
                                    Case Else
                                        ' For an unknown type, the icon taken from the file's
                                        ' ARCHIVO01 path is appended to ImageList1, and the node
                                        ' uses that new last index.
                                        NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim)
                                        'Buscamos el icono en el archivo
                                        ImageList1.Images.Add(ExtraerImagenIcono(dtFile.Rows(0)("ARCHIVO01").ToString.Trim))
                                        NodoTmp.ImageIndex = ImageList1.Images.Count - 1
                                End Select
                            Else
                                'Libro Personal
                                NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 6, 6)
                            End If
                        Else
                            'Buscamos a los hijos del nodo
                            'No esxiste archivo, es un nodo folder, se tiene que buscar sus hijos
                            NodoTmp = New TreeNode(rawRow("OPCION00").ToString.Trim, 0, 0)

                            ' For example, a folder row with ID 7 receives every row whose
                            ' IdPadre00 is 7, and these are searched in turn the same way.
                            setMenu_(idItem, dtMenu, NodoTmp)
                        End If

                        ' The Tag holds the menu item id for every node, folders included;
                        ' ValidaOpcionSistema and buscaNodo rely on it.
                        NodoTmp.Tag = idItem
                        'Agregamos el menu
                        Nodo.Nodes.Add(NodoTmp)

                        ' Keeps the window responsive while a large menu is being built.
                        Application.DoEvents()
                    Next
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(exc.TargetSite.Name & ": " & exc.Message)
            ' Besides showing the message, the exception is passed to push_error_ with the current
            ' user. Nodes added before the error stay in the tree.
            Funciones.push_error_(gUsuario, exc)
        End Try
    End Sub
    ''' <summary>
    ''' Only the shortcut name is checked here; the mode-specific checks run later from
    ''' btnGuardar_Click.
    ''' </summary>
    Private Function ValidaGeneral() As Boolean
        Try
            If Me.txtNombreAcceso.Text.Trim = String.Empty Then
                MessageBox.Show("Debe elegir un nombre para el acceso", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtNombreAcceso.Focus()
                Return False
            End If

            Return True
        Catch exc As Exception
            MessageBox.Show("Error en la función ValidaGeneral(" & exc.TargetSite.Name & "): " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Function ValidaOpcionSistema() As Boolean
        Try
            ' A missing selection and a missing Tag give the same message, because neither
            ' provides an option id.
            If Me.tvOpciones.SelectedNode Is Nothing Then
                MessageBox.Show("Debe seleccionar una aplicación para poder crear el acceso directo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            If Me.tvOpciones.SelectedNode.Tag Is Nothing Then
                MessageBox.Show("Debe seleccionar una aplicación para poder crear el acceso directo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            Else
                ' Folders and the root use image 0, so they cannot be chosen as targets.
                If Me.tvOpciones.SelectedNode.ImageIndex = 0 Then
                    MessageBox.Show("No es posible crear un acceso directo de una subcarpeta, debe seleccionar una aplicación.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                Else
                    ' The Tag must be a positive number. Since the root has Tag 0, it would also
                    ' fail here.
                    If Not IsNumeric(Me.tvOpciones.SelectedNode.Tag) OrElse Me.tvOpciones.SelectedNode.Tag <= 0 Then
                        '' No es un objeto válido
                        MessageBox.Show("No puedo crear el acceso a esa opción ya que es una opción inválida.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If

            Return True
        Catch exc As Exception
            MessageBox.Show("Error en la función ValidaOpcionSistema(" & exc.TargetSite.Name & "): " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    Private Function ValidaOpcionPersonal() As Boolean
        Try
            ' The path must be non-empty and must point to an existing file at save time, not only
            ' when it was chosen.
            If Me.txtAccesoDirecto.Text.Trim = String.Empty Then
                MessageBox.Show("Debe seleccionar una aplicación para poder crear el acceso directo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.txtAccesoDirecto.Focus()
                Return False
            Else
                If Not System.IO.File.Exists(Me.txtAccesoDirecto.Text.Trim) Then
                    MessageBox.Show("El archivo seleccionado no existe.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.txtAccesoDirecto.Focus()
                    Return False
                End If
            End If

            Return True
        Catch exc As Exception
            MessageBox.Show("Error en la función ValidaOpcionSistema(" & exc.TargetSite.Name & "): " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Depth-first search for the node whose Tag equals id, returning the first match or Nothing.
    ''' </summary>
    Private Function buscaNodo(ByVal Nodo As TreeNode, ByVal id As Integer) As TreeNode
        Dim Res As TreeNode = Nothing

        Try
            '' Debe estar validado que el IDFILE es mayor a 0 
            For Each n As TreeNode In Nodo.Nodes
                ' The children are compared only when the parent node has a Tag; every node built
                ' by this form has one.
                If Not Nodo.Tag Is Nothing Then
                    ' The check is on direct children first; only when a child does not match is
                    ' its own subtree searched before moving on to the next sibling.
                    If n.Tag = id Then
                        '' Es el nodo
                        Res = n
                        Exit For
                    Else
                        Dim rs As TreeNode
                        '' Buscamos en la estructura del nodo si existe
                        rs = buscaNodo(n, id)
                        If Not rs Is Nothing Then
                            '' Exapnd el nodo 
                            If (Not Nodo.Tag Is Nothing) Then
                                ' Only ancestors with a positive Tag are expanded on the way back
                                ' up, so the root (Tag 0) is skipped.
                                If Nodo.Tag > 0 Then
                                    Nodo.Expand()
                                End If
                            End If
                            Res = rs
                            Exit For
                        End If
                    End If
                End If
            Next

        Catch exc As Exception
            MessageBox.Show("Error en la función buscaMenu(" & exc.TargetSite.Name & "): " & exc.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Returns Nothing when no node matches, and also after an exception has been reported.
        Return Res
    End Function
#End Region

End Class
End Namespace
