' A lookup dialog for choosing an invoice XML record, or a named group of XML records, for a
' period and voucher type. It hands the choice back to its caller through the public value fields
' and DialogResult.OK. On load it copies FolioFactura into the reference box and works out the
' voucher type from CuentaContable. The item search finds the header table of the "gMaestra" book,
' queries it by month, year, origin, folio and the RFCs of the clients or suppliers on that
' account, and lets the user pick a row. The group search does the same against "gGruposNombre".
' The detach button returns OK with every value reset. CuentaContable, FolioFactura and
' ZalrevikStringConexion must be set before the dialog is shown.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.UserInterface
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data
Imports System.Data.SqlClient


Public Class frmHelpGdta

    ''' <summary>
    ''' Output for the caller, read after DialogResult.OK. An item pick stores the row's num_doc
    ''' here as text. A group pick or a detach assigns the Integer 0, which VB converts to "0".
    ''' </summary>
    Public valueID As String = ""
    ''' <summary>
    ''' Always filled from the RFCemisor column, even when the voucher type is C or R. A group pick
    ''' or a detach resets it to an empty string.
    ''' </summary>
    Public valueRFCEmisor As String = ""
    ''' <summary>
    ''' Holds the chosen row's UUID after an item pick. After a group pick it holds the group's
    ''' num_doc as text instead.
    ''' </summary>
    Public valueUUID As String = ""
    Public valueTotal As String = ""
    ''' <summary>
    ''' Only the group search and the detach button write this field. An item pick leaves whatever
    ''' value it already had.
    ''' </summary>
    Public valueIdGrupoXMLs As Integer = 0

    Private m_ZalrevikStringConexion As String
    ''' <summary>
    ''' The caller must set this before the dialog shows. It feeds the book lookups, both
    ''' searches and the Zalrevik.exe command line. Account-type detection uses
    ''' SystemConnectionString instead.
    ''' </summary>
    Public Property ZalrevikStringConexion() As String
        Get
            Return m_ZalrevikStringConexion
        End Get
        Set(ByVal value As String)
            m_ZalrevikStringConexion = value
        End Set
    End Property

    Private m_FolioFactura As String
    ''' <summary>
    ''' Input used to seed the reference box on load. btnBuscar overwrites it with the box's text,
    ''' so after a search it holds what the user typed.
    ''' </summary>
    Public Property FolioFactura() As String
        Get
            Return m_FolioFactura
        End Get
        Set(ByVal value As String)
            m_FolioFactura = value
        End Set
    End Property

    Private m_CuentaContable As String
    ''' <summary>
    ''' Account key. GetTipoComprobanteXCuenta uses it to pick C or P, and the item search uses it
    ''' to find clients or suppliers whose CveCtaContable matches.
    ''' </summary>
    Public Property CuentaContable() As String
        Get
            Return m_CuentaContable
        End Get
        Set(ByVal value As String)
            m_CuentaContable = value
        End Set
    End Property


    ''' <summary>
    ''' Order matters here. The type box gets "C" first so FormIsValid's type check passes, and then
    ''' account-based detection replaces it. If FolioFactura is Nothing, ToString throws, the catch
    ''' shows the message, and detection never runs.
    ''' </summary>
    Private Sub frmHelpGdta_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            FormNameBarStaticItem.Caption = Me.Text
            TipoComprobanteTextBox.Text = "C"
            MesProcesoTextBox.Focus()
            txbNumReferencia.Text = FolioFactura.ToString
            ' Returns an empty string when the account falls under neither parent, which clears
            ' the "C" default. It also does so when FormIsValid throws because the month or year
            ' box is still empty, in which case GetTipoComprobanteXCuenta shows the message
            ' itself.
            TipoComprobanteTextBox.Text = GetTipoComprobanteXCuenta()

        Catch ex As Exception
            MessageBox.Show("frmHelpGdta_Load: " & ex.Message)
        End Try
    End Sub


    Private Sub btnBuscar_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBuscarXML.ItemClick
        Dim ds As System.Data.DataTable = Nothing
        Dim rowAyudaGdta As System.Data.DataRow = Nothing
        Dim NombreDeTabla As String = ""

        Try

            ' FormIsValid never returns False. An invalid field throws, and the catch at the end
            ' of this method shows "btnBuscar: " followed by the reason.
            If (FormIsValid() = False) Then
                Exit Sub
            End If

            ' The gMaestra table stores month names, so "3" becomes "Marzo". Matching is exact on
            ' the text, so "03" maps to an empty name.
            Dim mes As String = GetNombreDeMes(MesProcesoTextBox.Text)
            Dim anio As String = AnioProcesoTextBox.Text
            ' The Origen column holds the long label, for example "P" becomes "Proveedores".
            Dim tipoComprobante As String = GetTipoDeComprobante(TipoComprobanteTextBox.Text)


            Dim book As New CLS_Book
            book.ConnectionString = ZalrevikStringConexion


            'Buscar el nombre de la tabla de gMaestras
            Dim bookName As String = "gMaestra"
            ' HeaderTableName is the physical table behind the book. When the book is missing,
            ' NombreDeTabla stays empty and the message at the end of the method names the book.
            Dim bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)
            If Not bookInfo Is Nothing Then
                NombreDeTabla = bookInfo.HeaderTableName
            Else
                'No  existe el book proporcionado
            End If


            If NombreDeTabla <> "" Then
                ' The folio filter comes from the reference box, not the value passed in, so
                ' clearing the box drops the Folio condition entirely.
                FolioFactura = txbNumReferencia.Text
                Dim sSql As String = ""
                sSql = "SELECT * FROM " & NombreDeTabla & " WHERE num_doc > 0"
                sSql = sSql & " AND Origen = '" & tipoComprobante & "'"
                ' Month and year are bound as @Mes and @Anio from the Hashtable passed to
                ' ExecuteDatatable below. The other values are written into the SQL with single
                ' quotes doubled.
                sSql = sSql & " AND Mes = @Mes AND Anio = @Anio"
                sSql = sSql & IIf(FolioFactura = "", "", " AND Folio = '" & Replace(FolioFactura, "'", "''") & "'")


                Dim filtrarCuenta As String = ""
                If (TipoComprobanteTextBox.Text = "C") Then
                    ' Clients are matched exactly on the receptor RFC. Suppliers, below, match
                    ' with LIKE '%RFC%' on the emisor RFC, so a supplier RFC inside a longer value
                    ' also matches.
                    Dim clientes As New Client
                    Dim cliente As New CLS_ClientInfo
                    cliente.CveCtaContable = CuentaContable
                    Dim result As List(Of CLS_ClientInfo) = clientes.FindBy(cliente)
                    If Not IsNothing(result) Then
                        For Each clienteinfo In result
                            If filtrarCuenta = "" Then
                                filtrarCuenta = filtrarCuenta & IIf(clienteinfo.RFC.Trim = String.Empty, "", " RFCreceptor = '" & Replace(clienteinfo.RFC, "'", "''") & "'")
                            Else
                                filtrarCuenta = filtrarCuenta & IIf(clienteinfo.RFC.Trim = String.Empty, "", " OR RFCreceptor = '" & Replace(clienteinfo.RFC, "'", "''") & "'")
                            End If

                        Next
                    End If

                ElseIf (TipoComprobanteTextBox.Text = "P") Then
                    Dim proveedores As New CLS_SupplierBAL
                    Dim proveedor As New CLS_SupplierInfo
                    proveedor.CveCtaContable = CuentaContable
                    Dim result As List(Of CLS_SupplierInfo) = proveedores.FindBy(proveedor)
                    If Not IsNothing(result) Then
                        For Each proveedoreinfo In result
                            If filtrarCuenta = "" Then
                                filtrarCuenta = filtrarCuenta & IIf(proveedoreinfo.RFC.Trim = String.Empty, "", " RFCemisor like '%" & Replace(proveedoreinfo.RFC, "'", "''") & "%'")
                            Else
                                filtrarCuenta = filtrarCuenta & IIf(proveedoreinfo.RFC.Trim = String.Empty, "", " OR RFCemisor like '%" & Replace(proveedoreinfo.RFC, "'", "''") & "%'")
                            End If

                        Next
                    End If
                End If
                ' When no RFC was collected, no account filter is added, so every row for the
                ' period and origin is returned.
                sSql = sSql & IIf(filtrarCuenta = String.Empty, "", " AND (" & filtrarCuenta & ")")
                ' CInt throws on a year that is not numeric. The catch below reports it.
                ds = SqlHelper.ExecuteDatatable(sSql, New Hashtable From {{"Mes", mes}, {"Anio", CInt(anio)}}, ZalrevikStringConexion, 30)

                If ds IsNot Nothing AndAlso ds.Rows.Count > 0 Then
                    ' The lookup returns the chosen DataRow, or Nothing when no row was picked. R
                    ' shares the client layout and shows receptor columns. P shows the emisor
                    ' columns instead.
                    If TipoComprobanteTextBox.Text = "C" OrElse String.Compare(TipoComprobanteTextBox.Text, "R", True) = 0 Then
                        rowAyudaGdta = Funciones.ayudaF4x__CxC(ds, "", "Ayuda de Zalrevik XML", False, "num_Doc", "#IdGdta", "Folio", "FolioFactura", "RFCreceptor", "RFC_Receptor", "RazonSocialReceptor", "RazonSocialReceptor", "Total", "Total$", "FechaTimbrado", "FechaTimbrado")
                    ElseIf TipoComprobanteTextBox.Text = "P" Then
                        rowAyudaGdta = Funciones.ayudaF4x__CxC(ds, "", "Ayuda de Zalrevik XML", False, "num_Doc", "#IdGdta", "Folio", "FolioFactura", "RFCemisor", "RFC_Emisor", "RazonSocialEmisor", "RazonSocialEmisor", "Total", "Total$", "FechaTimbrado", "FechaTimbrado")
                    End If


                    ' Without a selection the dialog stays open and none of the value fields
                    ' change.
                    If rowAyudaGdta IsNot Nothing Then
                        ' These columns are read from the full query row. The table must therefore
                        ' have RFCemisor and UUID even though the lookup does not list them.
                        valueID = rowAyudaGdta("Num_doc").ToString.Trim
                        valueRFCEmisor = rowAyudaGdta("RFCemisor").ToString.Trim
                        valueUUID = rowAyudaGdta("UUID").ToString.Trim
                        valueTotal = rowAyudaGdta("Total").ToString.Trim
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                Else
                    MessageBox.Show("No existe información para ser desplegada", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No encontré tabla para book: " & bookName, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("btnBuscar: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the item search, this one skips FormIsValid and uses the month digits as typed, for
    ''' example "3", compared as text against MesGrupo. An empty year makes CInt throw, and the
    ''' catch reports it.
    ''' </summary>
    Private Sub btnBuscarXgrupo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnBuscarXgrupo.ItemClick
        Dim NombreDeTabla As String = ""
        Dim ds As System.Data.DataTable = Nothing
        Dim rowAyudaGdta As System.Data.DataRow = Nothing
        Try

            Dim mes As String = MesProcesoTextBox.Text
            Dim anio As String = AnioProcesoTextBox.Text

            Dim book As New CLS_Book
            book.ConnectionString = ZalrevikStringConexion
            Dim bookName As String = "gGruposNombre"
            Dim bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)
            If Not bookInfo Is Nothing Then
                NombreDeTabla = bookInfo.HeaderTableName
            Else
                'No  existe el book proporcionado
            End If


            If NombreDeTabla <> "" Then
                Dim sSql As String = "SELECT * FROM " & NombreDeTabla & " WHERE num_doc > 0"
                ' The year goes into the SQL as an integer literal, and the month as a quoted
                ' string with its quotes doubled.
                sSql = sSql & " AND MesGrupo='" & Replace(mes, "'", "''") & "' AND AnioGrupo=" & CInt(anio)

                ds = SqlHelper.ExecuteDatatable(sSql, ZalrevikStringConexion)
                If ds IsNot Nothing AndAlso ds.Rows.Count > 0 Then
                    rowAyudaGdta = Funciones.ayudaF4x__CxC(ds, "", "Ayuda de Zalrevik XML Agrupados", False, "num_doc", "#IdAgrup.", "Nombre", "Nombre", "Descripcion", "Descripcion", "MesGrupo", "MesGrupo", "AnioGrupo", "AnioGrupo", "", "")
                    If rowAyudaGdta IsNot Nothing Then
                        ' A group pick leaves valueID at "0" and valueIdGrupoXMLs at the group's
                        ' num_doc. That number is always above zero because of the num_doc > 0
                        ' filter, which lets a caller tell a group pick apart from an item pick.
                        ' The same number also goes into valueUUID as text.
                        valueID = 0
                        valueRFCEmisor = ""
                        valueUUID = rowAyudaGdta("Num_doc").ToString.Trim
                        valueTotal = 0
                        valueIdGrupoXMLs = rowAyudaGdta("Num_doc").ToString.Trim
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                        Me.Close()
                    End If

                Else
                    MessageBox.Show("No existe información para ser desplegada", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("No encontré tabla para book: " & bookName, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show("btnBuscarXgrupo_ItemClick: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Answering No leaves the dialog open with its values unchanged. Answering Yes closes it with
    ''' OK. A caller therefore sees OK both for a pick and for a detach, and tells them apart by the
    ''' reset fields.
    ''' </summary>
    Private Sub btnDesadjuntarXML_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnDesadjuntarXML.ItemClick
        Try

            Dim res As Integer = MessageBox.Show("Se quitará la relación de XML o UUID de la partida seleccionada. ¿Desea continuar?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res = DialogResult.Yes Then
                valueID = 0
                valueRFCEmisor = ""
                valueUUID = ""
                valueTotal = 0
                valueIdGrupoXMLs = 0
                MessageBox.Show("Proceso realizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else

            End If

        Catch ex As Exception
            MessageBox.Show("btnDesadjuntarXML_ItemClick: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Works out whether CuentaContable sits under the 'proveedores' or the 'clientes' parent
    ''' account in any of the nivel1–nivel7 columns of ecuentacontable, and returns "P" or "C". It
    ''' runs against SystemConnectionString. The gMaestra lookup only decides whether the query
    ''' runs; its table name is not used in the query.
    ''' </summary>
    Private Function GetTipoComprobanteXCuenta() As String
        Dim TipoComprobante As String = ""
        Dim NombreDeTabla2 As String = ""
        Try
            If FormIsValid() = False Then
                Return TipoComprobante
            End If


            Dim book As New CLS_Book
            book.ConnectionString = ZalrevikStringConexion
            Dim bookName As String = "gMaestra"
            Dim bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)
            If Not bookInfo Is Nothing Then
                NombreDeTabla2 = bookInfo.HeaderTableName
            Else
                'No  existe el book proporcionado
            End If


            If NombreDeTabla2 <> "" Then
                ' Each count must equal exactly 1 for its letter to be selected. A count of 0, or
                ' of 2 or more, yields no result set, so an empty string is returned. When both
                ' counts are 1, 'P' is selected first.
                Dim sSql As String = "declare @ctaproveedores as nvarchar(50)" & vbCrLf _
                               & " declare @ctaclientes as nvarchar(50) " & vbCrLf _
                               & " declare @contp as integer" & vbCrLf _
                               & " declare @contc as integer" & vbCrLf _
                               & " select @ctaproveedores = cvectacontable from ecuentacontable where descripcion = 'proveedores' and num_doc > 0 " & vbCrLf _
                               & " select @ctaclientes = cvectacontable from ecuentacontable where descripcion='clientes' and num_doc >0 " & vbCrLf _
                               & " select @contp = count (*) from ecuentacontable where (nivel1 = @ctaproveedores or nivel2 = @ctaproveedores or " & vbCrLf _
                               & " nivel3 = @ctaproveedores or nivel4 = @ctaproveedores or " & vbCrLf _
                               & " nivel5 = @ctaproveedores or nivel6 = @ctaproveedores or " & vbCrLf _
                               & " nivel7 = @ctaproveedores) " & vbCrLf _
                               & " and cvectacontable='" & Replace(CuentaContable, "'", "''") & "' " & vbCrLf _
                               & " select @contc = count (*) from ecuentacontable where (nivel1 = @ctaclientes or nivel2 = @ctaclientes or " & vbCrLf _
                               & " nivel3 = @ctaclientes or nivel4 = @ctaclientes or " & vbCrLf _
                               & " nivel5 = @ctaclientes or nivel6 = @ctaclientes or " & vbCrLf _
                               & " nivel7 = @ctaclientes) " & vbCrLf _
                               & " and cvectacontable='" & Replace(CuentaContable, "'", "''") & "' " & vbCrLf _
                               & " if @contp=1 " & vbCrLf _
                               & " select 'P' " & vbCrLf _
                               & " if @contc=1 " & vbCrLf _
                               & " select 'C'"

                Dim ds As New System.Data.DataTable
                ds = SqlHelper.ExecuteDatatable(sSql, [GLOBAL].CONFIG.SystemConnectionString)
                If Not ds Is Nothing Then
                    If ds.Rows.Count > 0 Then
                        ' Sets the type box directly as well as returning the letter. When no row
                        ' comes back, the box is left untouched here, and only the caller's
                        ' assignment changes it.
                        TipoComprobanteTextBox.Text = ds.Rows(0)(0).ToString
                        TipoComprobante = ds.Rows(0)(0).ToString
                        Return TipoComprobante
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return TipoComprobante
    End Function

    ''' <summary>
    ''' Reports problems by throwing with the user-facing message, so every caller must run inside a
    ''' Try block. The type must be exactly uppercase C, P or R.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        If String.IsNullOrEmpty(MesProcesoTextBox.Text) Then
            Throw New Exception("El campo de Mes Periodo es obligatorio. ")
        End If

        If String.IsNullOrEmpty(AnioProcesoTextBox.Text) Then
            Throw New Exception("El campo Anio Periodo es obligatorio.")
        End If

        If String.IsNullOrEmpty(TipoComprobanteTextBox.Text) Then
            Throw New Exception("El campo de Tipo Comprobante es obligatorio. ")
        End If

        If TipoComprobanteTextBox.Text <> "C" And TipoComprobanteTextBox.Text <> "P" And TipoComprobanteTextBox.Text <> "R" Then
            Throw New Exception("El campo Tipo Comprobante solo puede ser (C)Clientes, o (P)Proveedores o (R)Recibos. ")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Any other code maps to an empty string. The item search only calls this after FormIsValid
    ''' has accepted the code.
    ''' </summary>
    Private Function GetTipoDeComprobante(TipoDeComprobante As String) As String
        Dim TipoDeComprobanteNEW As String = ""
        Select Case TipoDeComprobante
            Case "C"
                TipoDeComprobanteNEW = "Clientes"
            Case "P"
                TipoDeComprobanteNEW = "Proveedores"
            Case "R"
                TipoDeComprobanteNEW = "Recibos de Nómina"
            Case Else

        End Select
        Return TipoDeComprobanteNEW
    End Function

    ''' <summary>
    ''' Only the exact texts "1" to "12" map to a name. Anything else, such as "0", "01" or "13",
    ''' returns an empty string, and the query then filters on an empty month name.
    ''' </summary>
    Private Function GetNombreDeMes(Mes As String) As String
        Dim MesNEW As String = ""
        Select Case Mes
            Case "1"
                MesNEW = "Enero"
            Case "2"
                MesNEW = "Febrero"
            Case "3"
                MesNEW = "Marzo"
            Case "4"
                MesNEW = "Abril"
            Case "5"
                MesNEW = "Mayo"
            Case "6"
                MesNEW = "Junio"
            Case "7"
                MesNEW = "Julio"
            Case "8"
                MesNEW = "Agosto"
            Case "9"
                MesNEW = "Septiembre"
            Case "10"
                MesNEW = "Octubre"
            Case "11"
                MesNEW = "Noviembre"
            Case "12"
                MesNEW = "Diciembre"
            Case Else

        End Select
        Return MesNEW
    End Function

#Region "Mes del Periodo"
    ''' <summary>
    ''' Blocks printable characters that are not digits. Control keys such as Backspace pass
    ''' through. The year box uses the same rule.
    ''' </summary>
    Private Sub MesProcesoTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MesProcesoTextBox.KeyPress
        If Char.IsControl(e.KeyChar) = False Then
            If Char.IsNumber(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub MesProcesoTextBox_Leave(sender As Object, e As EventArgs) Handles MesProcesoTextBox.Leave
        Try
            ' Clears the hint that GotFocus shows while the month box has focus.
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("MesProcesoTextBox_Leave: " & ex.Message)
        End Try
    End Sub
    Private Sub MesProcesoTextBox_DoubleClick(sender As Object, e As EventArgs) Handles MesProcesoTextBox.DoubleClick
        Meses_Help(sender)
    End Sub
    Private Sub MesProcesoTextBox_GotFocus(sender As Object, e As EventArgs) Handles MesProcesoTextBox.GotFocus
        SetProgramMessage("<F4> Ayuda de Meses")
    End Sub
    Private Sub MesProcesoTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MesProcesoTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            Meses_Help(sender)

        End If
    End Sub
    Private Sub Meses_Help(sender As Object)
        Try

        Catch ex As Exception
            MessageBox.Show("CveBusqueda_Help: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "Año del Periodo"
    Private Sub AnioProcesoTextBox_DoubleClick(sender As Object, e As EventArgs) Handles AnioProcesoTextBox.DoubleClick
        Anios_Help(sender)
    End Sub
    Private Sub AnioProcesoTextBox_GotFocus(sender As Object, e As EventArgs) Handles AnioProcesoTextBox.GotFocus
        SetProgramMessage("<F4> Ayuda de Anios")
    End Sub
    Private Sub AnioProcesoTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles AnioProcesoTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            Anios_Help(sender)
        End If
    End Sub
    Private Sub AnioProcesoTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AnioProcesoTextBox.KeyPress
        If Char.IsControl(e.KeyChar) = False Then
            If Char.IsNumber(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub AnioProcesoTextBox_Leave(sender As Object, e As EventArgs) Handles AnioProcesoTextBox.Leave
        SetProgramMessage("")
    End Sub
    Private Sub Anios_Help(sender As Object)
        Try

        Catch ex As Exception
            MessageBox.Show("CveBusqueda_Help: " & ex.Message)
        End Try
    End Sub
#End Region


#Region "Manejo del control del Tipo de Comprobante"

    Private Sub TipoComprobanteTextBox_GotFocus(sender As Object, e As EventArgs) Handles TipoComprobanteTextBox.GotFocus
        SetProgramMessage("<F4> Ayuda de Tipos")
    End Sub

    Private Sub TipoComprobanteTextBox_Leave(sender As Object, e As EventArgs) Handles TipoComprobanteTextBox.Leave
        SetProgramMessage("")
    End Sub

    Private Sub TipoComprobanteTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TipoComprobanteTextBox.KeyPress
    End Sub

    Private Sub TipoComprobanteTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles TipoComprobanteTextBox.KeyDown
        If e.KeyCode = Keys.F4 Then
            TipoComprobante_Help(sender)

        End If
    End Sub

    Private Sub TipoComprobanteTextBox_DoubleClick(sender As Object, e As EventArgs) Handles TipoComprobanteTextBox.DoubleClick
        'Funcionalidad para la Ayuda de Búsqueda
        TipoComprobante_Help(sender)
    End Sub

    Private Sub TipoComprobante_Help(sender As Object)

    End Sub

    ''' <summary>
    ''' Starts Zalrevik.exe from the application folder with login, password, "SINF_GRUPOS" and
    ''' the connection string as arguments. WaitForExit blocks this dialog until the tool
    ''' closes, so groups created there show up on the next group search.
    ''' </summary>
    Private Sub btnCrearGrupo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCrearGrupo.ItemClick
        Try
            Dim directorioExe As String = System.Windows.Forms.Application.StartupPath
            Dim CommandLine As String = ""
            CommandLine = [GLOBAL].gUsuario.Login & " " & [GLOBAL].gUsuario.Password & " SINF_GRUPOS " & ZalrevikStringConexion
            Dim ProcessMinetra As New System.Diagnostics.Process
            ' StartupPath has no trailing separator, hence the explicit backslash before the
            ' executable name.
            ProcessMinetra.StartInfo = New ProcessStartInfo(directorioExe & "\Zalrevik.exe", CommandLine)
            ' The working directory is the application folder, so files the tool opens by relative
            ' path resolve there rather than in the caller's current directory.
            ProcessMinetra.StartInfo.WorkingDirectory = directorioExe
            ProcessMinetra.Start()
            ProcessMinetra.WaitForExit()
        Catch ex As Exception
            MessageBox.Show("btnCrearGrupo_ItemClick: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region


End Class
