Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.ABCP.Forms
Public Class xEBD540010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Private PasosFlujoTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL
    ''' <summary>
    ''' Created by CargaFirmasDelDocumento; the substitute handler also uses it to sign and to
    ''' discard, so it is only usable after that call.
    ''' </summary>
    Private FirmaDelDocumento As eBook.CLS_FIrmaDeDocumento
    ''' <summary>
    ''' Pending substitution requests, loaded only in step-one list mode (DocId 0); Nothing in every
    ''' other mode, and several methods test it to tell the modes apart.
    ''' </summary>
    Private dtPendSustitucion As DataTable
    ''' <summary>
    ''' Workflow steps of the cycle, loaded in Load and searched by OrdenDelPaso to show the
    ''' requesting step's ClavePaso.
    ''' </summary>
    Private dtPasos As DataTable
    ''' <summary>
    ''' Index in dtPendSustitucion of the request on screen; it starts at 0, which Load shows first.
    ''' </summary>
    Private DocVisibleActual As Integer = 0
    ''' <summary>
    ''' Row of the document being replaced: a dtPendSustitucion row in list mode, or a row fetched
    ''' with the configured columns otherwise. LoadDataOnControls and ValidarCamposAdicionales read
    ''' it, so it must be set before they run.
    ''' </summary>
    Private nRow As DataRow
    Private firmas As DataTable
    ''' <summary>
    ''' Id of the chosen substitute. Only index 0 is used; the whole array is what
    ''' FirmarDocumentoFAKE receives.
    ''' </summary>
    Private DocIdSustituto(0) As Integer
    ''' <summary>
    ''' Id of the document being replaced, also passed whole to DescartarDocumento; set by Load when
    ''' DocId is given, otherwise by CargaDocPorSustituir from the list row.
    ''' </summary>
    Private idDoctoActual(0) As Integer
    ''' <summary>
    ''' True when the request on screen is already completed, either from the row's Sustituido flag
    ''' or after a substitution in this form; the substitute handler refuses to run again while it
    ''' is True.
    ''' </summary>
    Private PasoUnoDocsSustituido As Boolean = False
    ''' <summary>
    ''' Index found by the help lookup; -1 means no row was matched.
    ''' </summary>
    Private IndexRow As Integer = -1
    ''' <summary>
    ''' Id of the open request loaded for EsPendSustitucion; the cancel handler deletes it and
    ''' requires it to be above 0.
    ''' </summary>
    Private IdPendSust As Integer = 0

#Region "Entradas/Salidas"

    Private m_DocId As Integer
    Private m_CicloDeFirmas As CLS_CicloDeFirmasInfo
    Private m_GF As CLS_GruposFirmantesInfo
    Private m_dtPendientesXFirmar As DataView
    Private m_EsPasoUno As Boolean
    Private m_EsPendSustitucion As Boolean
#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Document to replace. In step-one mode, 0 switches Load to list mode over the pending
    ''' requests, and several methods then fall back to idDoctoActual(0).
    ''' </summary>
    Public Property DocId() As Integer
        Get
            Return m_DocId
        End Get
        Set(ByVal value As Integer)
            m_DocId = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads: Load reads its Id without a null check. Its
    ''' CamposValidacionSustitucion, a comma-separated list of column names, turns on the comparison
    ''' editors and the field-equality check.
    ''' </summary>
    Public Property CicloDeFirmas() As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloDeFirmas
        End Get
        Set(ByVal value As CLS_CicloDeFirmasInfo)
            m_CicloDeFirmas = value
        End Set
    End Property

    ''' <summary>
    ''' Signing group of the user: OrdenJerarquico picks the requesting step, FiltroId filters the
    ''' pending list, and Id is stored as the requesting or completing group.
    ''' </summary>
    Public Property GF() As CLS_GruposFirmantesInfo
        Get
            Return m_GF
        End Get
        Set(ByVal value As CLS_GruposFirmantesInfo)
            m_GF = value
        End Set
    End Property

    ''' <summary>
    ''' Candidate substitutes bound to the grid. Load removes the columns Nota, Mensaje, Sustitucion
    ''' and Adjunto from the view's underlying DataTable, so the caller's table loses them as well.
    ''' </summary>
    Public Property dtPendienteXFirmar() As DataView
        Get
            Return m_dtPendientesXFirmar
        End Get
        Set(ByVal value As DataView)
            m_dtPendientesXFirmar = value
        End Set
    End Property

    ''' <summary>
    ''' True shows the substitute button and the grid; False shows only the request button and a
    ''' smaller form.
    ''' </summary>
    Public Property EsPasoUno() As Boolean
        Get
            Return m_EsPasoUno
        End Get
        Set(ByVal value As Boolean)
            m_EsPasoUno = value
        End Set
    End Property

    ''' <summary>
    ''' Read only when there is no list row: True loads the open request of DocId and offers its
    ''' cancellation in place of a new request.
    ''' </summary>
    Public Property EsPendSustitucion() As Boolean
        Get
            Return m_EsPendSustitucion
        End Get
        Set(ByVal value As Boolean)
            m_EsPendSustitucion = value
        End Set
    End Property

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Called by Load only when two or more requests are pending. The buttons are made unfocusable,
    ''' so paging leaves keyboard focus in the editor where it was.
    ''' </summary>
    Public Sub showDataNavigationButtons()
        EmptySpaceItem4.Visibility = LayoutVisibility.Always
        EmptySpaceItem6.Visibility = LayoutVisibility.Always
        LayoutControlItem5.Visibility = LayoutVisibility.Always
        LayoutControlItem6.Visibility = LayoutVisibility.Always
        LayoutControlItem7.Visibility = LayoutVisibility.Always
        LayoutControlItem8.Visibility = LayoutVisibility.Always
        LayoutControlItem10.Visibility = LayoutVisibility.Always
        FirstSimpleButton.AllowFocus = False
        PrevSimpleButton.AllowFocus = False
        NextSimpleButton.AllowFocus = False
        LastSimpleButton.AllowFocus = False
    End Sub

    ''' <summary>
    ''' Checks the four request fields in order (user, step, document, motive) and stops at the
    ''' first empty one with a message; any error also counts as not valid. A False return lets the
    ''' caller skip saving without raising an error.
    ''' </summary>
    Public Function ValidateFieldsAutorizaSustitucion() As Boolean
        Try
            If String.IsNullOrWhiteSpace(InicialesTextEdit.Text) Then
                MessageBox.Show("No se encontro el usuario.")
                Return False
            End If
            If String.IsNullOrWhiteSpace(PasoSolicitanteTextEdit.Text) Then
                MessageBox.Show("No se encontro el paso al que pertenece el usuario.")
                Return False
            End If
            If String.IsNullOrWhiteSpace(IdDoctoSustitucionTextEdit.Text) Then
                MessageBox.Show("No se encontro el documento que se desea sustituir.")
                Return False
            End If
            If String.IsNullOrWhiteSpace(MotivoSustitucionMemoEdit.Text) Then
                MessageBox.Show("No se declaró el motivo de la devolución.")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same checks as ValidateFieldsAutorizaSustitucion, but the first empty field throws, so the
    ''' caller's Catch shows its message and stops the substitution. The rethrow keeps only the
    ''' message text.
    ''' </summary>
    Public Sub ValidateFieldsSustitucion()
        Try
            If String.IsNullOrWhiteSpace(InicialesTextEdit.Text) Then
                Throw New Exception("No se encontro el usuario.")
            End If
            If String.IsNullOrWhiteSpace(PasoSolicitanteTextEdit.Text) Then
                Throw New Exception("No se encontro el paso al que pertenece el usuario.")
            End If
            If String.IsNullOrWhiteSpace(IdDoctoSustitucionTextEdit.Text) Then
                Throw New Exception("No se encontro el documento que se desea sustituir.")
            End If
            If String.IsNullOrWhiteSpace(MotivoSustitucionMemoEdit.Text) Then
                Throw New Exception("No se declaró el motivo de la devolución.")
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form for one request. With a list, it reads row Indice and records it as the
    ''' visible row and as the document to replace. Without one, it either loads the open request of
    ''' DocId (EsPendSustitucion) or prefills a new request from the current user and DocId. Every
    ''' error is swallowed, so a failed load leaves the controls filled only up to the failing step.
    ''' </summary>
    Public Sub CargaDocPorSustituir(ByVal Indice As Integer)
        Try
            ' Indice must lie within the list; the paging buttons and the help lookup only pass
            ' indexes of existing rows.
            nRow = If(Not dtPendSustitucion Is Nothing, dtPendSustitucion.Rows(Indice), Nothing)
            If Not nRow Is Nothing Then
                InicialesTextEdit.Text = nRow("InicialesSolicitante")
                IdDoctoSustitucionTextEdit.Text = nRow("IdDoctoSustituido")
                IdDoctoButtonEdit.Text = nRow("IdDoctoSustituido")
                FechaSolicitudDateEdit.EditValue = nRow("FHA_ALTA")
                ' The requesting step is found by its order number. If no step matches, the step
                ' editor is left empty and the remaining controls are still loaded.
                Dim row As DataRow() = dtPasos.Select($"OrdenDelPaso = {nRow("OrdenPasoOrigenSustitucion")}")
                If row.Length > 0 Then
                    PasoSolicitanteTextEdit.Text = row(0)("ClavePaso")
                    PasoSolicitanteTextEdit.Tag = row(0)("OrdenDelPaso")
                Else
                    PasoSolicitanteTextEdit.Text = ""
                    PasoSolicitanteTextEdit.Tag = Nothing
                End If
                MotivoSustitucionMemoEdit.Text = nRow("MotivoSustitucion")
                LoadDataOnControls()
                ' The same flag drives PasoUnoDocsSustituido, which the substitute handler checks
                ' before doing anything.
                EstatusSustituidoLabelControl.Text = If(CBool(nRow("Sustituido")), "OK", "")
                PasoUnoDocsSustituido = CBool(nRow("Sustituido"))
                DocVisibleActual = Indice
                ' Example: Indice 0 of 3 rows shows "1 De 3".
                ContadorDocLabelControl.Text = $"{Indice + 1} De {dtPendSustitucion.Rows.Count}"
                MotivoSustitucionMemoEdit.ReadOnly = True
                ' This id is the one later read for signatures, discarded, and hidden from the
                ' substitute grid.
                idDoctoActual(0) = CInt(nRow("IdDoctoSustituido"))
            Else
                ' No list row: show an existing open request of DocId, or start a new one.
                If Me.m_EsPendSustitucion Then
                    Dim CicloDocSustituto As CLS_CicloDocSustitutoInfo
                    Dim bal As New CLS_CicloDocSustitutoBAL
                    ' When no request exists, the fields stay empty and the buttons stay as Load
                    ' set them.
                    CicloDocSustituto = bal.GetEntityObjectByIdDocto(Me.m_DocId)
                    If Not CicloDocSustituto Is Nothing Then
                        With CicloDocSustituto
                            InicialesTextEdit.Text = .InicialesSolicitante
                            IdDoctoSustitucionTextEdit.Text = .IdDoctoSustituido
                            IdDoctoButtonEdit.Text = .IdDoctoSustituido
                            MotivoSustitucionMemoEdit.Text = .MotivoSustitucion
                            MotivoSustitucionMemoEdit.ReadOnly = True
                            Me.IdPendSust = .Id
                        End With
                        ' An open request can only be cancelled here, not registered a second
                        ' time.
                        Me.AutorizarSustitucionBarButtonItem.Visibility = BarItemVisibility.Never
                        Me.CancelarAutorizacionBarButtonItem.Visibility = BarItemVisibility.Always
                    End If
                Else
                    ' New request: the requester is the logged-in user and the document is DocId.
                    Me.InicialesTextEdit.Text = Procnasa.GLOBAL.gUsuario.Iniciales
                    Me.IdDoctoSustitucionTextEdit.Text = Me.m_DocId.ToString
                    Me.IdDoctoButtonEdit.Text = Me.m_DocId.ToString
                    If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                        Dim Bal As New CLS_CicloDocSustitutoBAL
                        ' Loads the original's configured column values so the comparison editors
                        ' can show them.
                        Me.nRow = Bal.GetRowDocPorSustituir(Me.m_DocId, Me.m_CicloDeFirmas.BookId, GetFieldsQuery)
                        LoadDataOnControls()
                    End If
                End If
                ' Without a list row, the requesting step is the user's own group step. No empty
                ' check is made here, so a missing step ends the load through the empty Catch.
                Dim row As DataRow() = dtPasos.Select($"OrdenDelPaso = {GF.OrdenJerarquico}")
                PasoSolicitanteTextEdit.Text = row(0)("ClavePaso")
                PasoSolicitanteTextEdit.Tag = row(0)("OrdenDelPaso")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the signatures recorded for the document being replaced in this cycle, using
    ''' idDoctoActual(0) when DocId is 0. It also creates FirmaDelDocumento, which the substitute
    ''' handler then uses to sign and to discard, so this call must come before those uses.
    ''' </summary>
    Public Function CargaFirmasDelDocumento() As Boolean
        Try
            FirmaDelDocumento = New LORVAVEX.MINETRA.WinForms.eBook.CLS_FIrmaDeDocumento
            firmas = FirmaDelDocumento.GetFirmas3(Me.m_CicloDeFirmas.Id, If(Me.m_DocId = 0, idDoctoActual(0), Me.m_DocId))
            ' False here sends the substitute handler down the path that saves the record
            ' without copying signatures.
            If Not firmas Is Nothing AndAlso firmas.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a user by initials for signing. A missing user and an error both give Nothing,
    ''' which the caller passes on as the signer.
    ''' </summary>
    Public Function ObtenUsuario(ByVal Iniciales As String) As CLS_USUARIO
        Try
            Dim Obj As New CLS_USUARIO
            Obj = CLS_USUARIO.GetUsuaurioByIniciales_(Iniciales)
            If Not Obj Is Nothing Then
                Return Obj
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Checks that every mandatory template field of the book has a value in the focused grid row,
    ''' which is the chosen substitute. The first null field throws with its name and the row Id.
    ''' With no mandatory fields or no focused row it returns False without an error; the substitute
    ''' handler ignores the Boolean, so only the exception stops it.
    ''' </summary>
    Public Function ValidaCamposObligatorios() As Boolean
        ' Declared outside Try so the Catch message can name the field and row reached; this local
        ' also hides the DocId property inside the method. Example: a null Importe in row 57 gives
        ' "El campo obligatorio [Importe] no tiene asignado valor ( Documento [57] )". Any other
        ' error in the loop produces the same message with the last field reached.
        Dim DocId As String = String.Empty
        Dim Campo As String = String.Empty
        Try
            Dim Result As Boolean = False
            Dim Buk As New CLS_Book
            Dim BkInfo As CLS_BookInfo = Buk.GetBook(Me.m_CicloDeFirmas.BookId)
            Dim Template As New CLS_Template(BkInfo.TemplateId)
            Dim Fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(Template.Id))
            Dim rowDoc As DataRowView = CType(Me.SustitutoGridView.GetFocusedRow(), DataRowView)
            If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                If Not rowDoc Is Nothing Then
                    DocId = rowDoc("Id")
                    For Each Field As CLS_Template_Fields In Fields
                        Campo = Field.FieldName
                        If Not IsDBNull(rowDoc(Field.FieldName)) Then
                            Result = True
                        Else
                            Result = False
                            Throw New Exception("Campo obligatorio sin valor designado.")
                        End If
                    Next
                End If
            End If
            If Result Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw New Exception($"El campo obligatorio [{Campo}] no tiene asignado valor ( Documento [{DocId}] ).")
        End Try
    End Function

    Public Function ValidarImpBeneTipo() As Boolean
        Try

            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Compares each configured validation column between the focused substitute row and nRow, the
    ''' original, and throws at the first mismatch. Example: with "Importe,TipoCheque", an original
    ''' Importe of 1500 and a substitute of 1200 stop at Importe with "No coincide el campo
    ''' [Importe] de ambos documentos." With no configuration it returns True.
    ''' </summary>
    Public Function ValidarCamposAdicionales(Indice As Integer) As Boolean
        Try
            If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                Dim Bal As New CLS_CicloDocSustitutoBAL
                ' Each piece is used as a column name exactly as written, so the configured list
                ' must not contain spaces around the commas.
                Dim campos() As String = Me.m_CicloDeFirmas.CamposValidacionSustitucion.Split(",")
                ' nRow is refreshed here from list row Indice, or by a new fetch for DocId, so the
                ' comparison always uses the original's stored values.
                Me.nRow = If(Not dtPendSustitucion Is Nothing, dtPendSustitucion.Rows(Indice), If(Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion), Bal.GetRowDocPorSustituir(Me.m_DocId, Me.m_CicloDeFirmas.BookId, GetFieldsQuery), Nothing))
                Dim fields As CLS_Template_Field_Collection = ObtenerCampos()
                For Each campo As String In campos
                    Dim desc As String = String.Empty
                    For Each fld As CLS_Template_Fields In fields
                        If fld.FieldName = campo Then
                            desc = fld.Description
                            Exit For
                        End If
                    Next
                    If Not (Me.SustitutoGridView.GetFocusedRowCellValue(campo) = Me.nRow.Item(campo)) Then
                        Throw New Exception($"No coincide el campo [{campo}] de ambos documentos.")
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Opens the pending-request lookup and loads the chosen request. bEnableEvents blocks re-entry
    ''' while the dialog is open and is restored in Finally along with the cursor and status
    ''' message. Option 0 is the only case handled.
    ''' </summary>
    Private Sub GetHelp(sender As Object, OptionHelp As Integer)
        If Not bEnableEvents Then
            Return
        End If

        bEnableEvents = False

        Try
            Select Case OptionHelp
                Case 0
                    SetProgramMessage("Obteniendo la tabla de Procesos...")
                    ' The lookup columns are taken by position (0, 5, 10, 11, 12) from the pending
                    ' table, so its column order must stay as loaded. List mode is required:
                    ' without dtPendSustitucion this call throws and the error is shown in a
                    ' message box.
                    Dim row As DataRow = LORVAVEX.EVRERA.Funciones.ayudaF4x_(Me.dtPendSustitucion, "", "Ayuda de sustitución", Me.dtPendSustitucion.Columns(5).ColumnName, "IdDocumento", Me.dtPendSustitucion.Columns(10).ColumnName, "AgenciaClave", Me.dtPendSustitucion.Columns(11).ColumnName, "TipoCheque", Me.dtPendSustitucion.Columns(12).ColumnName, "Importe")
                    If Not row Is Nothing Then
                        sender.Tag = row.Item(Me.dtPendSustitucion.Columns(0).ColumnName).ToString
                        sender.Text = row.Item(Me.dtPendSustitucion.Columns(5).ColumnName).ToString
                        ' The chosen row is located again by NUM_DOC to get its index for paging.
                        Me.IndexRow = -1
                        For y As Integer = 0 To Me.dtPendSustitucion.Rows.Count - 1
                            If dtPendSustitucion.Rows(y)("NUM_DOC") = row("NUM_DOC") Then
                                Me.IndexRow = y
                                Exit For
                            End If
                        Next y
                    End If


            End Select
            ' If the dialog is cancelled, IndexRow keeps its last value, so a previously chosen
            ' request is loaded again.
            If Me.IndexRow >= 0 Then
                CargaDocPorSustituir(Me.IndexRow)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Adds one read-only editor to the Root layout group for each configured validation column
    ''' found among ObtenerCampos, choosing the editor by FieldType; TEXTO longer than 400
    ''' characters gets a memo. The control Name is the field name, which is how LoadDataOnControls
    ''' finds it, so this must run first, and running it again adds a second set of editors.
    ''' </summary>
    Public Sub CreateControlsConfig()
        Try
            If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                Dim campos() As String = Me.m_CicloDeFirmas.CamposValidacionSustitucion.Split(",")
                Dim fields As CLS_Template_Field_Collection = ObtenerCampos()
                Dim GpControls As LayoutControlGroup = Me.Root
                For Each campo As String In campos
                    For Each field As CLS_Template_Fields In fields
                        If field.FieldName = campo Then
                            ' The layout item is added before the type is checked, so a FieldType
                            ' outside the four cases leaves an item with no control.
                            Dim item As LayoutControlItem = GpControls.AddItem
                            Select Case field.FieldType
                                Case "TEXTO"
                                    If field.Length > 400 Then
                                        Dim TxtEMemo As New MemoEdit
                                        TxtEMemo.Name = field.FieldName
                                        TxtEMemo.Properties.MaxLength = field.Length
                                        TxtEMemo.ReadOnly = True
                                        item.Control = TxtEMemo
                                        item.Name = field.FieldName
                                        item.Text = $"{field.FieldName}:"
                                    Else
                                        Dim txte As New TextEdit
                                        txte.Name = field.FieldName
                                        txte.Properties.MaxLength = field.Length
                                        txte.ReadOnly = True
                                        item.Control = txte
                                        item.Name = field.FieldName
                                        item.Text = $"{field.FieldName}:"
                                    End If
                                Case "NUMERO"
                                    Dim txtespn As New SpinEdit
                                    txtespn.Name = field.FieldName
                                    txtespn.ReadOnly = True
                                    item.Control = txtespn
                                    item.Name = field.FieldName
                                    item.Text = $"{field.FieldName}:"
                                Case "SINO"
                                    Dim txtech As New CheckEdit
                                    txtech.Name = field.FieldName
                                    txtech.Text = field.FieldName
                                    txtech.ReadOnly = True
                                    item.Control = txtech
                                    item.Name = field.FieldName
                                Case "FECHA"
                                    Dim txted As New DateEdit
                                    txted.Name = field.FieldName
                                    txted.ReadOnly = True
                                    item.Control = txted
                                    item.Name = field.FieldName
                                    item.Text = $"{field.FieldName}:"
                            End Select

                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            MessageBox.Show($"CreateControls: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the field list of the book's template. It starts from all fields sorted by tab index,
    ''' switches to the base fields if there are any, adds each mandatory field not already present
    ''' by name, then drops detail-section ("D") fields. Any error returns Nothing, which makes
    ''' GetFieldsQuery return an empty string.
    ''' </summary>
    Public Function ObtenerCampos() As CLS_Template_Field_Collection
        Try
            Dim fields As CLS_Template_Field_Collection
            Dim buk As New CLS_Book
            Dim bkInfo As CLS_BookInfo = buk.GetBook(Me.m_CicloDeFirmas.BookId)
            Dim templateNthus As New CLS_Template(bkInfo.TemplateId)
            Dim ObliFields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(templateNthus.Id))
            fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(templateNthus.Id))
            Dim stdFlds As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getBaseFields(templateNthus.Fields)
            If Not stdFlds Is Nothing AndAlso stdFlds.Count > 0 Then
                fields = stdFlds
            End If
            If Not ObliFields Is Nothing AndAlso ObliFields.Count > 0 Then
                For Each Field As CLS_Template_Fields In ObliFields
                    If Not fields.Contains(Field.FieldName) Then
                        fields.Add(Field)
                    End If
                Next
            End If
            ' Detail fields are gathered first and removed in a second loop, so fields is not
            ' changed while it is being enumerated.
            Dim camposDet As New CLS_Template_Field_Collection
            For Each fld As CLS_Template_Fields In fields
                If fld.SectionType = "D" Then
                    camposDet.Add(fld)
                End If
            Next
            For Each fld As CLS_Template_Fields In camposDet
                If fld.SectionType = "D" Then
                    fields.Remove(fld)
                End If
            Next
            Return fields
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds an extra column list prefixed with "BK." and starting with a comma, so it can be
    ''' appended after other columns of a query. Example: fields Importe and Fecha give
    ''' ",BK.Importe,BK.Fecha". An error, including ObtenerCampos returning Nothing, gives an empty
    ''' string.
    ''' </summary>
    Public Function GetFieldsQuery() As String
        Dim Fields As String = ""
        Try
            Dim campos As CLS_Template_Field_Collection = Me.ObtenerCampos
            For Each fld As CLS_Template_Fields In campos
                Fields += $",BK.{fld.FieldName}"
            Next
        Catch ex As Exception
            Return ""
        End Try
        Return Fields
    End Function

    ''' <summary>
    ''' Copies nRow's values for each configured column into the editor whose Name matches,
    ''' searching only the direct items of Root, where CreateControlsConfig puts them. Text, number
    ''' and date editors get the value as text, or empty for DBNull; check boxes get False for
    ''' DBNull. If nRow is Nothing or lacks a column, the empty Catch ends the copy and the
    ''' remaining editors keep their previous values.
    ''' </summary>
    Public Sub LoadDataOnControls()
        Try
            If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                Dim campos() As String = Me.m_CicloDeFirmas.CamposValidacionSustitucion.Split(",")
                Dim fields As CLS_Template_Field_Collection = ObtenerCampos()
                Dim GpControls As LayoutControlGroup = Me.Root
                For Each campo As String In campos
                    For Each field As CLS_Template_Fields In fields
                        If field.FieldName = campo Then
                            For Each baseItem As BaseLayoutItem In Me.Root.Items
                                Dim ele As LayoutControlItem = TryCast(baseItem, LayoutControlItem)
                                If ele IsNot Nothing AndAlso ele.Control IsNot Nothing AndAlso ele.Control.Name = field.FieldName Then
                                    Select Case field.FieldType
                                        Case "TEXTO", "NUMERO", "FECHA"
                                            ele.Control.Text = If(IsDBNull(nRow(field.FieldName)), "", CStr(nRow(field.FieldName)))
                                        Case "SINO"
                                            Dim inchkoChk As New CheckEdit
                                            inchkoChk = ele.Control
                                            inchkoChk.Checked = If(Not IsDBNull(nRow(field.FieldName)), nRow(field.FieldName), False)
                                            ele.Control = inchkoChk
                                    End Select
                                End If
                            Next
                        End If
                    Next
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Chooses the mode from EsPasoUno and DocId. CicloDeFirmas must already be set, or the step
    ''' lookup throws. In list mode with nothing pending, the form closes at once; every other path
    ''' ends by loading the first request, or DocId, into the form.
    ''' </summary>
    Private Sub xEBD540010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim bal As New CLS_CicloDocSustitutoBAL
        Me.Text = If(Me.m_DocId > 0, $"Sustituir Documento [{Me.m_DocId.ToString}]", "Sustituir Documento")
        Me.FormNameBarStaticItem.Caption = Me.Name
        Me.dtPasos = PasosFlujoTrabajoBAL.GetSimpleHelpTable(Me.m_CicloDeFirmas.Id)
        ' Request mode: no grid, no comparison editors, and a smaller form.
        If Not Me.EsPasoUno Then
            Me.AutorizarSustitucionBarButtonItem.Visibility = BarItemVisibility.Always
            Me.LayoutControlItem3.Visibility = LayoutVisibility.Never
            Me.Size = New Size(583, 360)
            LayoutControlItem16.Visibility = LayoutVisibility.Never
        Else
            Me.SustiturBarButtonItem.Visibility = BarItemVisibility.Always
            Me.LayoutControlItem12.Visibility = LayoutVisibility.Always
            If Me.m_DocId = 0 Then
                CreateControlsConfig()
                ' Pending requests are fetched with the configured columns appended, so each list
                ' row can also feed the comparison editors and the equality check.
                Me.dtPendSustitucion = bal.GetPendientesPorSustituir(Me.m_GF.FiltroId, Me.m_CicloDeFirmas.BookId, Me.m_CicloDeFirmas.Id, GetFieldsQuery)
                If Not dtPendSustitucion Is Nothing Then
                    LayoutControlItem11.Visibility = LayoutVisibility.Always
                    If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                        LayoutControlItem16.Visibility = LayoutVisibility.Always
                    Else
                        LayoutControlItem16.Visibility = LayoutVisibility.Never
                    End If
                    ' Paging is offered only when two or more requests are pending.
                    If dtPendSustitucion.Rows.Count > 1 Then
                        showDataNavigationButtons()
                        ContadorDocLabelControl.Visible = True
                        Me.LayoutControlItem15.Visibility = LayoutVisibility.Always
                        Me.LayoutControlItem4.Visibility = LayoutVisibility.Never
                    End If
                Else
                    MessageBox.Show("No existen pendientes por sustituir.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                    Return
                End If
                If Me.dtPendienteXFirmar IsNot Nothing AndAlso Me.dtPendienteXFirmar.Count > 0 Then
                    ' These columns are removed from the underlying table, not only hidden, before
                    ' the grid is bound to the view.
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Nota") Then m_dtPendientesXFirmar.Table.Columns.Remove("Nota")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Mensaje") Then m_dtPendientesXFirmar.Table.Columns.Remove("Mensaje")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Sustitucion") Then m_dtPendientesXFirmar.Table.Columns.Remove("Sustitucion")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Adjunto") Then m_dtPendientesXFirmar.Table.Columns.Remove("Adjunto")
                End If
                Me.SustitutoGridControl.DataSource = Me.m_dtPendientesXFirmar
            Else
                CreateControlsConfig()
                Me.LayoutControlItem15.Visibility = LayoutVisibility.Never
                If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                    Me.LayoutControlItem16.Visibility = LayoutVisibility.Always
                Else
                    Me.LayoutControlItem16.Visibility = LayoutVisibility.Never
                End If
                ' Single-document mode sets idDoctoActual(0) here, because CargaDocPorSustituir
                ' sets it only from a list row.
                Me.idDoctoActual(0) = Me.m_DocId
                If Me.dtPendienteXFirmar IsNot Nothing AndAlso Me.dtPendienteXFirmar.Count > 0 Then
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Nota") Then m_dtPendientesXFirmar.Table.Columns.Remove("Nota")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Mensaje") Then m_dtPendientesXFirmar.Table.Columns.Remove("Mensaje")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Sustitucion") Then m_dtPendientesXFirmar.Table.Columns.Remove("Sustitucion")
                    If m_dtPendientesXFirmar.Table.Columns.Contains("Adjunto") Then m_dtPendientesXFirmar.Table.Columns.Remove("Adjunto")
                End If
                Me.SustitutoGridControl.DataSource = Me.m_dtPendientesXFirmar
            End If
        End If
        CargaDocPorSustituir(DocVisibleActual)
        Me.MotivoSustitucionMemoEdit.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the original with the focused grid row. The steps run in order: refuse if already
    ''' replaced, confirm, check the substitute (mandatory fields, then configured-column equality),
    ''' check the form fields, confirm the user through xPWC310010, then sign, save, discard and
    ''' update the screen. Any exception closes the wait form and is shown in a message box.
    ''' </summary>
    Private Sub SustituirBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SustiturBarButtonItem.ItemClick
        Try
            If Not Me.EsPasoUno AndAlso CBool(nRow("Sustituido")) Then Throw New Exception($"El documento [{nRow("IdDoctoSustituido")}] se encuentra sustituido.")
            ' PasoUnoDocsSustituido comes from the list row's Sustituido flag or from a
            ' substitution done in this form, so the same request cannot be completed twice while
            ' the form is open.
            If Me.EsPasoUno AndAlso Me.PasoUnoDocsSustituido Then Throw New Exception($"El documento [{If(Me.m_DocId > 0, Me.m_DocId, nRow("IdDoctoSustituido"))}] se encuentra sustituido.")
            If MessageBox.Show($"Se intentará sustituir el documento [{IdDoctoSustitucionTextEdit.Text}] por el documento [{SustitutoGridView.GetFocusedRowCellValue("Id")}],{vbCrLf}¿Desea continuar con la sustitución?", "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Return
            End If
            Dim Bal As New CLS_CicloDocSustitutoBAL
            Dim ObjCicloDocSustituto As New CLS_CicloDocSustitutoInfo
            Dim Usr As String = ""
            ' Throws on the first empty mandatory field; the Boolean it returns is not used.
            ValidaCamposObligatorios()
            If Not Me.m_CicloDeFirmas Is Nothing AndAlso Not IsDBNull(Me.m_CicloDeFirmas.CamposValidacionSustitucion) AndAlso Not String.IsNullOrWhiteSpace(Me.m_CicloDeFirmas.CamposValidacionSustitucion) Then
                Me.ValidarCamposAdicionales(DocVisibleActual)
            Else
                ' With no configured columns nothing is compared, so the user must confirm
                ' explicitly to go on.
                If MessageBox.Show($"No se encontraron campos de validación para la sustitución,{vbCrLf}¿Desea continuar con la sustitución?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                    Return
                End If
            End If
            ValidateFieldsSustitucion()
            Dim FrmValidaUsuario As New xPWC310010
            If FrmValidaUsuario.ShowDialog() = DialogResult.OK Then
                Usr = FrmValidaUsuario.Usuario.Iniciales
                ' The substitute is the focused grid row, the same row the checks above read.
                Me.DocIdSustituto(0) = CInt(Me.SustitutoGridView.GetFocusedRowCellValue("Id"))
                ' The pending request is fetched before any signature is copied: by the NUM_DOC
                ' of the list row, or else the open request of DocId. Only its completion fields
                ' are filled, so the request data saved at authorization is kept. With no request
                ' (Id 0) the request fields are filled as authorization does, and one new record
                ' is saved.
                ObjCicloDocSustituto = If(Me.dtPendSustitucion Is Nothing, Bal.GetEntityObjectByIdDocto(Me.m_DocId), Bal.GetEntityObject(nRow("NUM_DOC")))
                If ObjCicloDocSustituto.Id = 0 Then
                    With ObjCicloDocSustituto
                        .BookId = Me.m_CicloDeFirmas.BookId
                        .IdCiclo = Me.m_CicloDeFirmas.Id
                        .GrupoFirmanteIdSolicitud = Me.m_GF.Id
                        .InicialesSolicitante = Procnasa.GLOBAL.gUsuario.Iniciales
                        .IdDoctoSustituido = Me.idDoctoActual(0)
                        .MotivoSustitucion = MotivoSustitucionMemoEdit.Text
                        .OrdenPasoOrigenSustitucion = Me.m_GF.OrdenJerarquico
                        .DescartaDoctoSustituido = 1
                    End With
                End If
                If CargaFirmasDelDocumento() Then
                    If Not Me.SustitucionSplashScreenManager.IsSplashFormVisible Then
                        Me.SustitucionSplashScreenManager.ShowWaitForm()
                        Me.SustitucionSplashScreenManager.SetWaitFormCaption("Sustituyendo documento...")
                    End If
                    ' Each signature row of the original is applied to the substitute with that
                    ' row's user and group, with a three-second wait after each. For example,
                    ' three signatures keep the wait form up for at least nine seconds.
                    For Each row As DataRow In Me.firmas.Rows
                        FirmaDelDocumento.FirmarDocumentoFAKE(Me.m_CicloDeFirmas, Me.DocIdSustituto, 0, ObtenUsuario(row("Iniciales")), row("GrupoFirmante"))
                        Threading.Thread.Sleep(3000)
                    Next
                    With ObjCicloDocSustituto
                        .GrupoFirmanteIdSustituyo = Me.m_GF.Id
                        .InicialesSustituyo = Procnasa.GLOBAL.gUsuario.Iniciales
                        .IdDoctoSustituto = Me.DocIdSustituto(0)
                        .FechaSustitucion = Now
                        .Sustituido = 1
                    End With
                    Bal.Save(ObjCicloDocSustituto)
                    PasoUnoDocsSustituido = True
                    ' DescartaDoctoSustituido comes from the loaded request; both the request
                    ' handler and the new-request branch above set it to 1.
                    If CBool(ObjCicloDocSustituto.DescartaDoctoSustituido) Then
                        FirmaDelDocumento.DescartarDocumento(Me.idDoctoActual, Me.m_CicloDeFirmas.BookId)
                    End If
                    If Not Me.dtPendSustitucion Is Nothing AndAlso Me.dtPendSustitucion.Rows.Count > 0 Then
                        ' Marks the in-memory row, so paging back to it sets PasoUnoDocsSustituido
                        ' and shows OK.
                        Me.dtPendSustitucion.Rows(Me.DocVisibleActual)("Sustituido") = 1
                    End If
                    ' Removes the selected grid rows, normally the substitute just used, so it
                    ' cannot be picked for another request.
                    Me.SustitutoGridView.DeleteSelectedRows()
                    EstatusSustituidoLabelControl.Text = "OK"
                Else
                    ' When the original has no signatures, the completion is saved with discard
                    ' turned on, so the original is always discarded on this path.
                    If ValidateFieldsAutorizaSustitucion() Then
                        ' This branch runs only when the fields are complete; when they are not,
                        ' the method shows its message, nothing is saved and no wait form is
                        ' opened.
                        If Not Me.SustitucionSplashScreenManager.IsSplashFormVisible Then
                            Me.SustitucionSplashScreenManager.ShowWaitForm()
                            Me.SustitucionSplashScreenManager.SetWaitFormCaption("Sustituyendo documento...")
                        End If
                        Threading.Thread.Sleep(3000)
                        With ObjCicloDocSustituto
                            .GrupoFirmanteIdSustituyo = Me.m_GF.Id
                            .InicialesSustituyo = Procnasa.GLOBAL.gUsuario.Iniciales
                            .IdDoctoSustituto = Me.DocIdSustituto(0)
                            .FechaSustitucion = Now
                            .Sustituido = 1
                            .DescartaDoctoSustituido = 1
                        End With
                        Bal.Save(ObjCicloDocSustituto)
                        PasoUnoDocsSustituido = True
                        If CBool(ObjCicloDocSustituto.DescartaDoctoSustituido) Then
                            FirmaDelDocumento.DescartarDocumento(Me.idDoctoActual, Me.m_CicloDeFirmas.BookId)
                        End If
                        If Not Me.dtPendSustitucion Is Nothing AndAlso Me.dtPendSustitucion.Rows.Count > 0 Then
                            Me.dtPendSustitucion.Rows(Me.DocVisibleActual)("Sustituido") = 1
                        End If
                        Me.SustitutoGridView.DeleteSelectedRows()
                        EstatusSustituidoLabelControl.Text = "OK"
                    End If
                End If
                ' The wait form is closed both here and in the Catch, so it is closed whether the
                ' substitution succeeds or fails.
                If Me.SustitucionSplashScreenManager.IsSplashFormVisible Then
                    Me.SustitucionSplashScreenManager.CloseWaitForm()
                End If
            End If
        Catch ex As Exception
            If Me.SustitucionSplashScreenManager.IsSplashFormVisible Then
                Me.SustitucionSplashScreenManager.CloseWaitForm()
            End If
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Registers a new substitution request for DocId after user confirmation and the field checks.
    ''' It stores the requester, motive and the group's step, leaves the substitute fields empty and
    ''' sets Sustituido to 0, then closes the form. The substitute handler later loads this record
    ''' and fills its completion fields.
    ''' </summary>
    Private Sub AutorizarSustitucionBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AutorizarSustitucionBarButtonItem.ItemClick
        Try
            Dim Usr As String = String.Empty
            Dim FrmValidaUsuario As New xPWC310010
            If FrmValidaUsuario.ShowDialog() = DialogResult.OK Then
                Usr = FrmValidaUsuario.Usuario.Iniciales
                If ValidateFieldsAutorizaSustitucion() Then
                    Dim Bal As New CLS_CicloDocSustitutoBAL
                    Dim ObjCicloDocSustituto As New CLS_CicloDocSustitutoInfo
                    With ObjCicloDocSustituto
                        .BookId = Me.m_CicloDeFirmas.BookId
                        .IdCiclo = Me.m_CicloDeFirmas.Id
                        .GrupoFirmanteIdSolicitud = Me.m_GF.Id
                        .InicialesSolicitante = Procnasa.GLOBAL.gUsuario.Iniciales
                        .IdDoctoSustituido = Me.m_DocId
                        .MotivoSustitucion = MotivoSustitucionMemoEdit.Text
                        .OrdenPasoOrigenSustitucion = Me.m_GF.OrdenJerarquico
                        .GrupoFirmanteIdSustituyo = Nothing
                        .InicialesSustituyo = Nothing
                        .IdDoctoSustituto = Nothing
                        ' Discard is requested from the start, so completing the request also
                        ' discards the original.
                        .DescartaDoctoSustituido = 1
                        .Sustituido = 0
                    End With
                    Bal.Save(ObjCicloDocSustituto)
                    MessageBox.Show("La solicitud de sustitución se registro correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"AutorizarSustitucionBarButtonItem_ItemClick: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' First and Prev stop at index 0, while Next and Last stop at the last row. These buttons are
    ''' shown only in list mode with two or more rows, where dtPendSustitucion is loaded.
    ''' </summary>
    Private Sub FirstSimpleButton_Click_1(sender As Object, e As EventArgs) Handles FirstSimpleButton.Click
        If DocVisibleActual > 0 Then
            CargaDocPorSustituir(0)
        End If
    End Sub

    Private Sub PrevSimpleButton_Click(sender As Object, e As EventArgs) Handles PrevSimpleButton.Click
        If DocVisibleActual > 0 Then
            CargaDocPorSustituir(DocVisibleActual - 1)
        End If
    End Sub

    Private Sub NextSimpleButton_Click(sender As Object, e As EventArgs) Handles NextSimpleButton.Click
        If DocVisibleActual < dtPendSustitucion.Rows.Count - 1 Then
            CargaDocPorSustituir(DocVisibleActual + 1)
        End If
    End Sub

    Private Sub LastSimpleButton_Click(sender As Object, e As EventArgs) Handles LastSimpleButton.Click
        If DocVisibleActual < dtPendSustitucion.Rows.Count - 1 Then
            CargaDocPorSustituir(dtPendSustitucion.Rows.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Rows whose Id equals the document being replaced (DocId, or the pending document shown in
    ''' list mode) are deleted as they are drawn, so a document can never be offered
    ''' as its own substitute.
    ''' </summary>
    Private Sub SustitutoGridView_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles SustitutoGridView.RowStyle
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Negative handles, which are not data rows, are skipped, so only data rows are compared.
        If e.RowHandle >= 0 Then
            ' In list mode the id compared is idDoctoActual(0), which changes as the user pages
            ' through requests.
            Dim SameDoc As Boolean = If(Me.SustitutoGridView.GetRowCellValue(e.RowHandle, "Id") = If(Me.m_DocId = 0, Me.idDoctoActual(0), Me.m_DocId), True, False)
            If SameDoc Then
                Me.SustitutoGridView.DeleteRow(e.RowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the pending-request lookup (option 0); the editor receives the chosen row's first
    ''' column as Tag and its sixth as Text.
    ''' </summary>
    Private Sub IdDoctoButtonEdit_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles IdDoctoButtonEdit.ButtonPressed
        GetHelp(Me.IdDoctoButtonEdit, 0)
    End Sub

    ''' <summary>
    ''' Deletes the open request loaded for EsPendSustitucion after confirmation, then closes the
    ''' form. It does nothing unless both IdPendSust and DocId are above 0, and IdPendSust is set
    ''' only when CargaDocPorSustituir found an open request.
    ''' </summary>
    Private Sub CancelarAutorizacionBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles CancelarAutorizacionBarButtonItem.ItemClick
        Try
            Dim bal As New CLS_CicloDocSustitutoBAL
            If Me.IdPendSust > 0 And Me.DocId > 0 Then
                If MessageBox.Show($"¿Desea eliminar la solicitud de sustitución del documento [{Me.DocId}]?", "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                    bal.Delete(Me.IdPendSust)
                    MessageBox.Show($"La solicitud de sustitución para el documento [{Me.DocId}] fue eliminada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


#End Region

End Class
