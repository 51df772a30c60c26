' Lets the user sign a batch ("lote") of documents in a signing cycle and records that batch. On
' load, the pending documents are bound to one grid and an empty draft table is built from the
' book's template fields; the ids in DocIds are moved into the draft at once. The move buttons
' shift rows between the pending and draft grids, copying the Id and every section "E" field by
' its description. When rows go into the draft, the buttons first check mandatory fields and,
' where the group uses the digitizer, attachments. Signing asks for credentials once, then picks a
' signing group for each draft document and saves the signature and its history, writing one
' result per document into MensajesDataTable. After that it saves the batch header with its detail
' rows, advances the series folio and can show a batch report.
#Region "Imports"
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.ABCP.Forms
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.VisualBasic
#End Region

''' <summary>
''' Form state is shared across handlers through a few flags: bEnableEvents blocks re-entry while a
''' toolbar action or bulk move runs, Firmando records whether the credential dialog was accepted,
''' and EndIt tells the signing handler to close the form.
''' </summary>
Public Class xEBD440010
#Region "Estructuras Internas"

#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Pending documents that Load binds to PendXFirmarGridView. The caller sets it before showing
    ''' the form; rows moved by the buttons are added to and deleted from this view's source.
    ''' </summary>
    Public Property dtPendienteXFirmar As DataView
        Get
            Return m_dtPendientesXFirmar
        End Get
        Set(value As DataView)
            m_dtPendientesXFirmar = value
        End Set
    End Property

    ''' <summary>
    ''' Signing cycle that drives the form. Its Id, TipodeCiclo, BookId, ActivarFirmaLote and
    ''' ReporteLotes are read throughout, and CargaCampos reads its BookId, so it must be set before
    ''' Load.
    ''' </summary>
    Public Property CicloFirmasInfo As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloFirmasInfo
        End Get
        Set(value As CLS_CicloDeFirmasInfo)
            m_CicloFirmasInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Read only by SaveLote, which stores its PasoFlujoTrabajo as the batch step for workflow
    ''' cycles and its OrdenJerarquico otherwise. If it is Nothing, SaveLote fails inside its Try
    ''' and returns False.
    ''' </summary>
    Public Property GF As CLS_GruposFirmantesInfo
        Get
            Return m_GF
        End Get
        Set(value As CLS_GruposFirmantesInfo)
            m_GF = value
        End Set
    End Property

    ''' <summary>
    ''' Per-document results of signing, one row per message with columns Id and Mensaje, filled by
    ''' MessageAdd. InitDataTable adds the two columns, so it may run only once per instance: adding
    ''' a column name that already exists throws.
    ''' </summary>
    Public ReadOnly Property MensajesDataTable As DataTable
        Get
            Return m_MensajesDataTable
        End Get
    End Property

    ''' <summary>
    ''' Series data for the batch: Serie fills the batch key at Load and is passed to UpdateFol
    ''' after saving. NextFol becomes the batch folio and the IdLote of every detail row. Load
    ''' refuses to continue if this is Nothing.
    ''' </summary>
    Public Property MatriculaInfo As CLS_MatriculaInfo
        Get
            Return m_MatriculaInfo
        End Get
        Set(value As CLS_MatriculaInfo)
            m_MatriculaInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Document ids moved into the draft when the form loads. Load reads its Length, so the caller
    ''' must set it, even to an empty array.
    ''' </summary>
    Public Property DocIds As Integer()
        Get
            Return m_DocIds
        End Get
        Set(value As Integer())
            m_DocIds = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the public field m_GrupoFirmanteId. A value above 0 restricts signing to that group in
    ''' cycle types 1 and 2. It also selects the group whose Clave goes into the batch description
    ''' and the step checked for digitizer rules.
    ''' </summary>
    Public Property GrupoFirmanteId As Integer
        Get
            Return m_GrupoFirmanteId
        End Get
        Set(value As Integer)
            m_GrupoFirmanteId = value
        End Set
    End Property

    ''' <summary>
    ''' Columns allowed to stay visible. ColVisibleGrid hides every grid column whose FieldName is
    ''' not in this collection. If it is Nothing, the loop fails, the error is swallowed and no
    ''' column is hidden.
    ''' </summary>
    Public Property m_ColGrid As GridColumnVisibleCollection
#End Region

#Region "Campos"
    Private TempGridCheckMarksSelection As Common.GridCheckMarksSelection
    Private m_ScheduleConfigInfo As CLS_ScheduleConfigInfo
    Public m_DataSource As DataTable

#End Region

#Region "Metodos Publicos"
    ''' <summary>
    ''' Returns True when IdDocument is not yet in the class-level dtTable. Example: with a row
    ''' whose IdDocumento is 5, VerifyRow(5) is False and VerifyRow(7) is True. With an empty table
    ''' the answer depends only on the id: VerifyRow(3) is True, VerifyRow(0) is False.
    ''' </summary>
    Public Function VerifyRow(ByVal IdDocument As Integer) As Boolean

        If dtTable.Rows.Count > 0 Then
            ' Select needs an IdDocumento column whenever the table has rows; the id is
            ' concatenated as a number into the filter.
            Dim Rows As DataRow() = dtTable.Select("IdDocumento = " & IdDocument)

            If Rows.Length = 0 Then
                Return True
            Else
                Return False
            End If
        Else
            If IdDocument > 0 Then Return True
        End If

        Return False

    End Function
#End Region

#Region "Metodos Privados"
    ''' <summary>
    ''' Class-level table read only by VerifyRow. InitDataTable declares its own local dtTable, so
    ''' the draft grid is bound to a different instance.
    ''' </summary>
    Dim dtTable As New DataTable
    Dim FirmasPorLoteBAL As New CLS_FirmasPorLoteBAL
    ''' <summary>
    ''' Set by SaveLote: True after a successful save and also after an exception, False after a
    ''' validation refusal. The signing handler's Finally disposes and closes the form when it is
    ''' True.
    ''' </summary>
    Private EndIt As Boolean = False
    Private MatriculaBal As New CLS_MatriculaBAL
    Private PasoFlujoTrabajoInfo As New CLS_PasosFlujoDeTrabajoInfo
    Private PasoFlujoTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL
    Private GrupoFirmanteInfo As New CLS_GruposFirmantesInfo
    Private GrupoFirmanteBAL As New CLS_GruposFirmantesBAL
    ''' <summary>
    ''' Cleared by FirmarDocumento when the credential dialog is cancelled, which makes the signing
    ''' handler skip saving the batch.
    ''' </summary>
    Private Firmando As Boolean = True
    Public ReportBAL As New CLS_ReportBAL
    Private SelectRow As Integer
    Private m_dtPendientesXFirmar As DataView
    Private m_CicloFirmasInfo As CLS_CicloDeFirmasInfo
    Private m_GF As CLS_GruposFirmantesInfo
    Private m_MensajesDataTable As New DataTable
    Private m_MatriculaInfo As New CLS_MatriculaInfo
    Private m_DocIds As Integer()
    ''' <summary>
    ''' Backing field of GrupoFirmanteId. It is public, so it can also be set directly; the signing
    ''' code and the log messages read the field itself.
    ''' </summary>
    Public m_GrupoFirmanteId As Integer

    ''' <summary>
    ''' Builds the draft grid's table with an untyped "Id" column plus one typed column per template
    ''' field of section "E". Each column is named by the field's Description, which is the name the
    ''' move code later uses to copy values. If the pending grid has no Id, ID or NUM_DOC column, or
    ''' CargaCampos returns Nothing, the bound table has no columns at all.
    ''' </summary>
    Public Sub InitDataTable()

        Dim dtTable As New DataTable
        ' Declared outside the loop: a FieldType matched by no case leaves sType as the previous
        ' field's type.
        Dim sType As String = String.Empty
        Dim TemplateFields As CLS_Template_Field_Collection = CargaCampos()
        ' Looks for the document id column under three spellings in turn. The column found is only
        ' tested for existence, not used further.
        Dim soCol As GridColumn = PendXFirmarGridView.Columns.ColumnByFieldName("Id")

        If soCol Is Nothing Then
            soCol = PendXFirmarGridView.Columns.ColumnByFieldName("ID")
        End If
        If soCol Is Nothing Then
            soCol = PendXFirmarGridView.Columns.ColumnByFieldName("NUM_DOC")
        End If

        If soCol IsNot Nothing Then
            If TemplateFields IsNot Nothing Then

                dtTable.Columns.Add("Id")

                For Each Field As CLS_Template_Fields In TemplateFields
                    If Field.SectionType = "E" Then
                        Select Case Field.FieldType
                            Case "TEXTO", "CLAVE"
                                sType = "System.String"

                            Case "NUMERO"
                                sType = "System.Double"

                            Case "SINO"
                                sType = "System.Boolean"

                            Case "FECHA"
                                sType = "System.DateTime"

                            Case Else

                        End Select
                        ' Columns are keyed by Description, so two "E" fields with the same
                        ' description make Add throw.
                        dtTable.Columns.Add(Field.Description, Type.GetType(sType))
                    End If

                Next
            End If
        End If
        LoteGridView.GridControl.DataSource = dtTable


        ' Both helpers work on the view's current columns, so they run after the new table is
        ' bound. ValidaGridTipos applies currency formats; ColVisibleGrid hides columns not listed
        ' in m_ColGrid.
        ValidaGridTipos(Me.LoteGridView)
        ColVisibleGrid(Me.LoteGridView)


        MensajesDataTable.Columns.Add("Id")
        MensajesDataTable.Columns.Add("Mensaje")

    End Sub

    ''' <summary>
    ''' Writes the batch record: one header with key, description, date, folio, cycle and step, plus
    ''' one detail row per draft document. Returns True only after CLS_FirmasPorLoteBAL.Save runs.
    ''' It returns False when the key is empty, when the draft is empty, or on any exception, which
    ''' is shown in a message box.
    ''' </summary>
    Public Function SaveLote() As Boolean

        Try

            Dim FirmaPorLoteINFO As New CLS_FirmaPorLoteInfo
            Dim FirmasInfoArray As New List(Of CLS_FirmasPorLoteDETInfo)
            Dim FirmaPorLoteBAL As New CLS_FirmasPorLoteBAL

            ' Validation refusals set EndIt to False so the form stays open for correction.
            If String.IsNullOrEmpty(ClaveLoteTextEdit.Text) Then

                MessageBox.Show("El campo [Clave Lote] es obligatorio.")
                EndIt = False
                Return False

            End If

            If LoteGridView.RowCount > 0 Then

                ' Row handles 0 to RowCount - 1 are read in order, one detail per handle.
                For i As Integer = 0 To LoteGridView.RowCount - 1

                    Dim FirmasInfo As New CLS_FirmasPorLoteDETInfo

                    With FirmasInfo

                        ' The draft's Id column was created without a type, so the value is a
                        ' string converted on assignment.
                        .IdDocumento = LoteGridView.GetRowCellValue(i, "Id")
                        ' Every detail row carries the same folio as the header, linking them as
                        ' one batch.
                        .IdLote = MatriculaInfo.NextFol

                    End With

                    FirmasInfoArray.Add(FirmasInfo)
                Next

                With FirmaPorLoteINFO

                    .ClaveLote = ClaveLoteTextEdit.Text
                    .FechaFirmado = Date.Now
                    .DescripcionLote = DescripcionTextEdit.Text
                    .FolioLote = MatriculaInfo.NextFol
                    .CicloFirmaId = CicloFirmasInfo.Id
                    ' The step recorded depends on the cycle type. Workflow cycles store GF's
                    ' PasoFlujoTrabajo; any other type stores its OrdenJerarquico.
                    .Paso = If(CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, GF.PasoFlujoTrabajo, GF.OrdenJerarquico)
                    .Detalle = FirmasInfoArray

                End With

                FirmaPorLoteBAL.Save(FirmaPorLoteINFO)

                EndIt = True
                Return True
            Else

                MessageBox.Show("No se encontró ningún documento en el borrador.")
                EndIt = False
                Return False

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            ' An exception sets EndIt to True, so the signing handler closes the form even though
            ' False is returned.
            EndIt = True
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Signs (cancelar = 0) or cancels (cancelar = 1) each id in docId. Credentials are asked once
    ''' and the cycle's groups are loaded once. Then, per document, a signing group is chosen and
    ''' ActualFirmado does the save. Errors inside ActualFirmado become messages, but exceptions
    ''' thrown here stop the loop for the remaining ids.
    ''' </summary>
    Public Sub FirmarDocumento(ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal docId As Integer(), ByVal cancelar As Integer)

        Dim GrupoBal As New CLS_GruposFirmantesBAL

        Dim grupoFirmante As CLS_GruposFirmantesInfo = Nothing

        Dim IFBal As New CLS_FirmaDelDocumentoBAL
        Dim iniciales As String = ""
        ' The dialog returns the signer's initials. On cancel, Firmando is cleared and the Sub
        ' returns; the Using block still disposes the dialog.
        Using winUser As New xPWC310010
        If winUser.ShowDialog = Windows.Forms.DialogResult.OK Then

            iniciales = winUser.Usuario.Iniciales

            Firmando = True

        Else
            Firmando = False

            Return
        End If
        End Using

        ' Workflow cycles load only the groups tied to the entered initials; other types load
        ' every group of the cycle. Either overload throws when none exist, and that exception
        ' leaves this Sub.
        Dim grupos As DataTable = If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo,
                                     getGruposFirmantes(Ciclo.Id, iniciales),
                                     getGruposFirmantes(Ciclo.Id))

        For Each Id As Integer In docId

            ' Reset per document so a group chosen for an earlier id is never reused when no group
            ' fits this one.
            grupoFirmante = Nothing

            Dim Bitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
            ' Logs each attempt under the global user, gUsuario, and adds the restricted group id
            ' when one is set.
            Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Create, $"Intento de firmado del documento [{Id}] por el usuario [{gUsuario.Iniciales}]{If(m_GrupoFirmanteId > 0, $", grupofirmanteId [{m_GrupoFirmanteId}]", "")}.")

            ' The order of DefaultView decides which group wins below. Groups go by workflow step
            ' for workflow cycles and by hierarchy order otherwise.
            grupos.DefaultView.Sort = If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo,
                String.Format("{0} ASC", "PasoFlujoTrabajo"),
                String.Format("{0} ASC", "OrdenJerarquico"))

            ' For cycle types 1 and 2, the first group in sorted order without an active signature
            ' for this document is chosen. With cancelar nonzero, the first group is taken.
            ' Example: steps 1, 2 and 3, where step 1 already signed document 7: step 1 is skipped
            ' and step 2 is chosen.
            If Ciclo.TipodeCiclo = 1 Or Ciclo.TipodeCiclo = 2 Then ' Orden Jerarquico Workflow NUEVO
                For Each Row As DataRowView In grupos.DefaultView

                    Dim dtFirmas As DataTable = GetFirmas(Ciclo.Id, Row.Item("NUM_DOC"), Id)
                    Dim dtUsuarios As DataTable = GetUsuariosFirmantes(Row.Item("NUM_DOC"))
                    ' When a group id is fixed, every other group is skipped. The signature and
                    ' user queries above have already run for it.
                    If m_GrupoFirmanteId > 0 AndAlso m_GrupoFirmanteId <> Row.Item("Num_Doc") Then Continue For
                    ' Skip only when GetFirmas found active signatures and the group has users.
                    ' Because GetFirmas returns Nothing rather than an empty table, a group with
                    ' no active signature falls to the Else and is chosen.
                    If dtFirmas IsNot Nothing AndAlso dtUsuarios IsNot Nothing AndAlso dtFirmas.Rows.Count > 0 AndAlso cancelar = 0 Then

                        Continue For

                    Else

                        grupoFirmante = GrupoBal.GetEntityObject(CInt(Row.Item("NUM_DOC")))
                        Exit For

                    End If

                Next
            Else
                ' For the other cycle types, a group qualifies only if its first user row has the
                ' entered initials and no active signature exists for this document. The
                ' membership is then confirmed through GetUsuarioFirmante.
                For Each Row As DataRowView In grupos.DefaultView

                    Dim Firmas As DataTable = GetFirmas(Ciclo.Id, Row.Item("NUM_DOC"), Id)
                    Dim Usuarios As DataTable = GetUsuariosFirmantes(Row.Item("NUM_DOC"))

                    ' And does not short-circuit, but the AndAlso on the left is evaluated first,
                    ' so Usuarios(0) is read only when the group has users.
                    If Usuarios.Rows.Count > 0 AndAlso Usuarios(0).Item("Iniciales") = iniciales And Firmas Is Nothing Then

                        If GetUsuarioFirmante(Row.Item("NUM_DOC"), iniciales) IsNot Nothing Then

                            grupoFirmante = GrupoBal.GetEntityObject(CInt(Row.Item("NUM_DOC")))

                            Exit For

                        End If

                    End If

                Next

                ' This exception leaves FirmarDocumento. Documents earlier in docId stay signed,
                ' and the caller's Catch shows the message.
                If grupoFirmante Is Nothing Then Throw New Exception("El usuario no pertenece a ningún grupo firmante del ciclo de firma.")

            End If
            ' A Nothing group here is reported by ActualFirmado as a message for this document
            ' rather than thrown.
            ActualFirmado(grupoFirmante, Ciclo, Id, iniciales, cancelar)
        Next
    End Sub

    ''' <summary>
    ''' Groups of the cycle filtered by initials. An empty or Nothing result is turned into an
    ''' exception, and every error is rethrown with the "firmaDeDocumento.GetgruposFirmantes"
    ''' prefix, so the caller always gets a table with rows or an exception.
    ''' </summary>
    Public Function getGruposFirmantes(ByVal CicloId As Integer, Iniciales As String) As DataTable

        Try

            Dim GrupoBAL As New CLS_GruposFirmantesBAL
            Dim Grupos As DataTable = GrupoBAL.GetEntityObjects(CicloId, Iniciales)

            If Grupos IsNot Nothing AndAlso Grupos.Rows.Count > 0 Then

                Return Grupos

            Else

                Throw New Exception("No existen grupos firmantes asociados a este ciclo")

            End If

        Catch ex As Exception

            Throw New Exception(String.Format("firmaDeDocumento.GetgruposFirmantes: {0}", ex.Message))

        End Try

    End Function
    ''' <summary>
    ''' Same contract as the overload above but without the initials filter.
    ''' </summary>
    Public Function getGruposFirmantes(ByVal CicloId As Integer) As DataTable

        Try

            Dim GrupoBAL As New CLS_GruposFirmantesBAL
            Dim Grupos As DataTable = GrupoBAL.GetEntityObjects(CicloId)

            If Grupos IsNot Nothing AndAlso Grupos.Rows.Count > 0 Then

                Return Grupos

            Else

                Throw New Exception("No existen grupos firmantes asociados a este ciclo")

            End If

        Catch ex As Exception

            Throw New Exception(String.Format("firmaDeDocumento.GetgruposFirmantes: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' Active signatures (Cancelada = 0 and Devuelto = 0) of one document in a cycle and group.
    ''' CopyToDataTable throws when no row matches, and the empty Catch turns that into Nothing. So
    ''' Nothing means "none found" as well as "query failed", and an empty table is never returned.
    ''' </summary>
    Public Function GetFirmas(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable

        Try

            Dim FirmasBAL As New CLS_FirmaDelDocumentoBAL
            Dim Firmas As DataTable = FirmasBAL.GetEntityObjectByCicloGrupo(CicloId, grupoId)

            Return Firmas.Select(String.Format("{0} = {1} AND Cancelada = 0 AND Devuelto = 0", "IdDocumento", docId)).CopyToDataTable

        Catch ex As Exception

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Users of a signing group, passed through unchanged from CLS_UsuariosFirmantesBAL.
    ''' </summary>
    Public Function GetUsuariosFirmantes(ByVal grupoId As Integer) As DataTable

        Dim UserFirmanteBAL As New CLS_UsuariosFirmantesBAL

        Return UserFirmanteBAL.GetEntityObjects(grupoId)

    End Function

    ''' <summary>
    ''' Returns the signer record for the initials within a group. It returns Nothing only when the
    ''' group has no users. A negative group id, empty initials, or initials not in the group all
    ''' throw, prefixed with "firmaDeDocumento.GetCilodeFirmas".
    ''' </summary>
    Public Function GetUsuarioFirmante(ByVal GrupoId As Integer, Iniciales As String) As CLS_UsuariosFirmantesInfo

        Try

            If GrupoId < 0 Then Throw New Exception("Grupo firmante Inválido")
            If Not String.IsNullOrEmpty(Iniciales) Then

                Dim UsuariosFirmantes As New CLS_UsuariosFirmantesBAL
                Dim drUsuariosFirmantes As DataTable = GetUsuariosFirmantes(GrupoId)

                If drUsuariosFirmantes IsNot Nothing AndAlso drUsuariosFirmantes.Rows.Count > 0 Then

                    ' Single quotes are doubled so initials such as O'B stay a valid string
                    ' literal in the Select filter.
                    Dim Rows As DataRow() = drUsuariosFirmantes.Select(String.Format("{0} = '{1}'", "Iniciales", Iniciales.Replace("'", "''")))

                    If Rows.Length > 0 Then

                        ' Only the first matching row is used when the initials repeat in a group.
                        Return UsuariosFirmantes.GetEntityObject(Rows(0))

                    Else

                        Throw New Exception("El usuario no pertenece a este grupo firmante")

                    End If

                Else

                    Return Nothing

                End If

            Else

                Throw New Exception("No se han pasado los parámetro completos")

            End If

        Catch ex As Exception

            Throw New Exception(String.Format("firmaDeDocumento.GetCilodeFirmas: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' Saves one signature or cancellation for one document, then creates or updates its history
    ''' record. Every outcome, success or error, ends as a row in MensajesDataTable instead of an
    ''' exception, so the caller's loop goes on with the next document.
    ''' </summary>
    Private Sub ActualFirmado(ByVal grupoFirmante As CLS_GruposFirmantesInfo, ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal docId As Integer, ByVal iniciales As String, ByVal cancelar As Integer)

        Try
            If grupoFirmante IsNot Nothing Then

                Dim FirmasBAL As New CLS_FirmaDelDocumentoBAL
                Dim campoTexto As Integer = 0

                ' Not, then And, then Or: the save runs when (user found And Not IsDocFirmado) Or
                ' cancelar = 1. None of these operators short-circuit, so both lookups always run.
                ' IsDocFirmado fills campoTexto through ByRef before the save, and a non-member
                ' makes GetUsuarioFirmante throw into the Catch even when cancelling.
                If GetUsuarioFirmante(grupoFirmante.Id, iniciales) IsNot Nothing And Not IsDocFirmado(Ciclo.Id, grupoFirmante.Id, docId, iniciales, campoTexto) Or cancelar = 1 Then

                    ' Workflow cycles build the record with CreateFirmaWF, adding the group's step
                    ' and the book id; other types use CreateFirma. Both pass the campoTexto found
                    ' by IsDocFirmado, which is 0 when no active signature exists.
                    FirmasBAL.Save(
                             If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo,
                             FirmasBAL.CreateFirmaWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, campoTexto, grupoFirmante.PasoFlujoTrabajo, Ciclo.BookId),
                             FirmasBAL.CreateFirma(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, campoTexto)
                             )
                           )

                    ' Reads the history for cycle, document, initials and group. A table, even an
                    ' empty one, leads to an update of its first row and exits. Nothing leads to
                    ' creating a record and reading again, so the next pass finds the new record
                    ' and updates it with its FechaVisto.
                    Do While True

                        Dim grData As New DataTable
                        Dim sBAL As New CLS_HistorialDeFirmasBAL

                        grData = sBAL.GetEntityObjectByCicloDocumento(Ciclo.Id, docId, iniciales, grupoFirmante.Id)

                        If grData IsNot Nothing Then

                            If grData.Rows.Count > 0 Then

                                For Each Row As DataRow In grData.Rows

                                    sBAL.Save(
                                            sBAL.UpdateRegistroHistorialFirmasWF(
                                                Ciclo.Id,
                                                grupoFirmante.Id,
                                                docId,
                                                iniciales,
                                                cancelar,
                                                Row.Item("NUM_DOC"),
                                                grupoFirmante.OrdenJerarquico,
                                                Ciclo.BookId,
                                                Row.Item("FechaVisto")
                                            )
                                        )

                                    Exit For
                                Next

                            End If
                            Exit Do

                        Else

                            sBAL.Save(
                                    sBAL.CreateRegistroHistorialFirmasWF(
                                        Ciclo.Id,
                                        grupoFirmante.Id,
                                        docId,
                                        iniciales,
                                        cancelar,
                                        docId,
                                        grupoFirmante.OrdenJerarquico,
                                        Ciclo.BookId,
                                        False
                                    )
                                )
                        End If

                    Loop

                    Dim Bitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    ' Logged only on the save path, after history is written.
                    Bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Create, $"Se guardó correctamente la firma del documento [{docId}] con iniciales [{iniciales}]{If(m_GrupoFirmanteId > 0, $", grupofirmanteId [{m_GrupoFirmanteId}]", "")}.")

                Else

                    ' Reached when the user lookup returned Nothing, or IsDocFirmado reported
                    ' True, while not cancelling.
                    Throw New Exception("EL usuario no puede firmar el documento o este ya ha sido firmado")

                End If

                ' cancelar = 1 reports "Cancelación", any other value "Firma".
                MessageAdd(docId, IIf(cancelar = 1, "Cancelación", "Firma") + " del documento realizada corectamente.")

            Else

                Throw New Exception("No se ha podido encontrar el Grupo Firmante")

            End If

        Catch ex As Exception

            ' Per-document error capture: the message text becomes this document's result and the
            ' exception goes no further.
            MessageAdd(docId, ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Looks at the first signature row of the document, including cancelled and returned ones.
    ''' When that row is neither returned nor cancelled, its NUM_DOC is written to id; otherwise id
    ''' keeps its value. The result is True only when that row has Devuelto = 1, whatever Cancelada
    ''' holds. Example: Cancelada 1 and Devuelto 0 gives False with id unchanged; no rows gives
    ''' False.
    ''' </summary>
    Public Function IsDocFirmado(ByVal CiloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer, ByVal iniciales As String, ByRef id As Integer) As Boolean

        Dim dtFirmas As DataTable = GetFirmas2(CiloId, grupoId, docId)

        If dtFirmas IsNot Nothing AndAlso dtFirmas.Rows.Count > 0 Then

            If dtFirmas.Rows(0).Item("Devuelto") = 0 And
            dtFirmas.Rows(0).Item("Cancelada") = 0 Then

                id = dtFirmas.Rows(0).Item("NUM_DOC")

            End If

            If dtFirmas.Rows(0).Item("Cancelada") = 1 Then

                If dtFirmas.Rows(0).Item("Devuelto") = 1 Then Return True

                Return False

            Else

                If dtFirmas.Rows(0).Item("Devuelto") = 1 Then Return True

                Return False

            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Same query as GetFirmas but without the Cancelada and Devuelto filter. It returns Nothing
    ''' when the document has no signature rows or the query fails.
    ''' </summary>
    Public Function GetFirmas2(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable

        Try

            Dim FirmasBAL As New CLS_FirmaDelDocumentoBAL
            Dim Firmas As DataTable = FirmasBAL.GetEntityObjectByCicloGrupo(CicloId, grupoId)

            Return Firmas.Select(String.Format("{0} = {1}", "IdDocumento", docId)).CopyToDataTable

        Catch ex As Exception

        End Try

        Return Nothing

    End Function


    ''' <summary>
    ''' Appends one result row. Relies on InitDataTable having added the Id and Mensaje columns.
    ''' </summary>
    Private Sub MessageAdd(ByVal docId As Integer, ByVal Mensaje As String)

        Dim dr As DataRow = MensajesDataTable.NewRow

        dr.Item("Id") = docId
        dr.Item("Mensaje") = Mensaje

        MensajesDataTable.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Op 0 sorts the pending grid by Id, Op 1 the draft grid; other values do nothing. A grid
    ''' without an "Id" column makes the indexer fail and a message box shows the error.
    ''' </summary>
    Public Sub SortColumnsById(ByVal Op As Integer)

        Try

            If Op = 0 Then

                PendXFirmarGridView.Columns.Item("Id").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            ElseIf Op = 1 Then

                LoteGridView.Columns.Item("Id").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("SortColumsById: {0}", ex.Message))

        End Try

    End Sub

    ''' <summary>
    ''' Moves each listed document from the pending grid into the draft, as the single-row button
    ''' does, but without the mandatory-field or attachment checks. The first error stops the
    ''' remaining ids and is shown in a message box.
    ''' </summary>
    Public Sub AddDocById(ByVal DocIds As Integer())

        Try
            Dim cont As Integer = 1
            For Each id As Integer In DocIds
                ' The progress text is updated only while the wait form opened by Load is visible.
                If LoteSplashScreenManager.IsSplashFormVisible Then
                    LoteSplashScreenManager.SetWaitFormDescription($"Documento {cont} de {DocIds.Length}...")
                End If
                If PendXFirmarGridView.RowCount > 0 Then

                    Dim iRowFound As Integer = -1

                    For i As Integer = 0 To PendXFirmarGridView.RowCount
                        ' Matches on the cell's display text. Example: id 42 matches a row showing
                        ' "42"; iRowFound stays -1 when no text matches.
                        If PendXFirmarGridView.GetRowCellDisplayText(i, "Id") = id.ToString Then
                            iRowFound = i
                            Exit For
                        End If
                    Next
                    Dim RowFound As DataRowView = PendXFirmarGridView.GetRow(iRowFound)

                    ' AddNewRow focuses the new row, so FocusedRowHandle on the next line is the
                    ' handle of the row being filled.
                    LoteGridView.AddNewRow()

                    Dim RowHandle As Integer = LoteGridView.FocusedRowHandle

                    ' Reloads book and template for every document so the copied fields match the
                    ' columns InitDataTable built.
                    Dim FieldsCollection As CLS_Template_Field_Collection = CargaCampos()
                    Dim soCol As GridColumn = PendXFirmarGridView.Columns.ColumnByFieldName("Id")

                    If soCol Is Nothing Then
                        soCol = PendXFirmarGridView.Columns.ColumnByFieldName("ID")
                    End If

                    If soCol Is Nothing Then
                        soCol = PendXFirmarGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If


                    If soCol IsNot Nothing Then
                        If FieldsCollection IsNot Nothing Then

                            ' Values are copied by column name: "Id" and each "E" field's
                            ' Description must exist in the pending row, or the indexer throws and
                            ' the move stops.
                            LoteGridView.SetRowCellValue(RowHandle, "Id", RowFound("Id"))

                            For Each Field As CLS_Template_Fields In FieldsCollection
                                If Field.SectionType = "E" Then
                                    LoteGridView.SetRowCellValue(RowHandle, Field.Description, RowFound(Field.Description))
                                End If

                            Next
                        End If
                    End If


                    ' The new draft row is committed before the source row is deleted.
                    LoteGridView.UpdateCurrentRow()
                    PendXFirmarGridView.DeleteRow(iRowFound)

                    LoteGridView.BestFitColumns()
                    SortColumnsById(1)
                    cont += 1
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("AddDocById: {0}", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Fields for the draft columns. Start from the template's fields ordered by TabIndex, or its
    ''' base fields when there are any. Then append each mandatory field not yet present by
    ''' FieldName. Example: base fields [A, B] with mandatory [B, C] gives [A, B, C]. Any failure
    ''' returns Nothing, which makes the callers skip building or copying fields.
    ''' </summary>
    Public Function CargaCampos() As CLS_Template_Field_Collection

        Try

            Dim BookBAL As New CLS_Book
            Dim LibroInfo As CLS_BookInfo = BookBAL.GetBook(m_CicloFirmasInfo.BookId)
            Dim hdTemplate As New CLS_Template(LibroInfo.TemplateId)
            Dim TemplateMadatoryFields As CLS_Template_Field_Collection
            Dim TemplateFields As CLS_Template_Field_Collection
            Dim BaseFields As CLS_Template_Field_Collection

            'Campos obligatorios        
            TemplateMadatoryFields = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(hdTemplate.Id))
            TemplateFields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(hdTemplate.Id))
            BaseFields = CLS_Template_Field_Collection.getBaseFields(hdTemplate.Fields)

            If BaseFields IsNot Nothing AndAlso BaseFields.Count > 0 Then

                TemplateFields = BaseFields

            End If

            If TemplateMadatoryFields IsNot Nothing AndAlso TemplateMadatoryFields.Count > 0 Then
                For Each field As CLS_Template_Fields In TemplateMadatoryFields

                    ' Contains is checked by field name, so a mandatory field already in the list
                    ' is never added twice.
                    If TemplateFields.Contains(field.FieldName) Then Continue For

                    TemplateFields.Add(field)

                Next

            End If

            Return TemplateFields

        Catch ex As Exception

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Throws when a mandatory field is DBNull or blank. Option 0 checks the focused pending row,
    ''' option 1 every pending row. Every inner exception is rethrown as one message naming sCampo
    ''' and sDocId, the last field and document reached, and True is returned only when nothing was
    ''' found.
    ''' </summary>
    Private Function ValidarCamposObligatorios(ByVal OptionValidate As Integer) As Boolean

        Dim sDocId As String = String.Empty
        Dim sCampo As String = String.Empty
        Dim Valor As String = String.Empty

        Try

            Dim vacio As Boolean = False
            Dim RowNull As Boolean = False
            Dim BookBAL As New CLS_Book
            Dim LibroInfo As CLS_BookInfo = BookBAL.GetBook(m_CicloFirmasInfo.BookId)

            Dim hdTemplate As New CLS_Template(LibroInfo.TemplateId)
            Dim TemplateMadatoryFields As CLS_Template_Field_Collection

            'Campos obligatorios        
            TemplateMadatoryFields = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(hdTemplate.Id))

            'Validaciones la fin de que no pueda firmar un documento sin los campos obligatorios
            Select Case OptionValidate
                Case 0 'Validacion por fila actual

                    If TemplateMadatoryFields IsNot Nothing AndAlso TemplateMadatoryFields.Count > 0 Then
                        sDocId = PendXFirmarGridView.GetFocusedRowCellValue("Id")
                        For Each item As CLS_Template_Fields In TemplateMadatoryFields
                            sCampo = item.Description
                            Try
                                Valor = PendXFirmarGridView.GetFocusedRowCellValue(sCampo)
                                ' The numeric result is converted to Boolean, so 1 means empty. A
                                ' failed read also counts as empty, and then the DBNull and blank
                                ' checks below decide.
                                vacio = If(String.IsNullOrEmpty(Valor), 1, 0)
                            Catch ex As Exception
                                vacio = 1
                            End Try

                            If vacio Then
                                If IsDBNull(PendXFirmarGridView.GetFocusedRowCellValue(sCampo)) Then
                                    Throw New Exception("Campo obligatorio sin valor designado.")
                                Else
                                    If String.IsNullOrWhiteSpace(PendXFirmarGridView.GetFocusedRowCellValue(sCampo)) Then
                                        Throw New Exception("Campo obligatorio sin valor designado.")
                                    End If

                                End If

                            End If
                        Next
                    End If

                Case 1 'Validación por todas las filas
                    Dim RowS As Integer = PendXFirmarGridView.RowCount - 1
                    For i As Integer = 0 To RowS
                        If TemplateMadatoryFields IsNot Nothing AndAlso TemplateMadatoryFields.Count > 0 Then
                            sDocId = PendXFirmarGridView.GetRowCellValue(i, "Id")
                            For Each item As CLS_Template_Fields In TemplateMadatoryFields
                                sCampo = item.Description
                                Try
                                    ' vacio becomes True on both paths, so every mandatory field
                                    ' of every row goes through the checks below with the row's
                                    ' own value.
                                    Valor = PendXFirmarGridView.GetFocusedRowCellValue(sCampo)
                                    vacio = True
                                Catch ex As Exception
                                    vacio = True
                                End Try
                                If vacio Then
                                    If IsDBNull(PendXFirmarGridView.GetRowCellValue(i, sCampo)) Then
                                        Throw New Exception("Campo obligatorio sin valor designado.")
                                    Else
                                        If String.IsNullOrWhiteSpace(PendXFirmarGridView.GetRowCellValue(i, sCampo)) Then
                                            Throw New Exception("Campo obligatorio sin valor designado.")
                                        End If
                                    End If
                                End If
                            Next
                        End If

                    Next
            End Select

            Return True


        Catch ex As Exception

            Throw New Exception(String.Format("Campo obligatorio [{0}] sin valor asignado del documento con Id [{1}].", sCampo, sDocId))

        End Try

    End Function

    ''' <summary>
    ''' When the cycle and current group both grant digitized signing and have the digitizer active,
    ''' documents must carry an attachment. Option 0 checks the focused row, option 1 all rows. An
    ''' "Adjunto" that is DBNull or False throws, rewrapped with the document id. An empty pending
    ''' grid or a group without those settings returns True.
    ''' </summary>
    Private Function ValidarArchivosDigitalizador(ByVal OptionValidate As Integer) As Boolean

        Dim DocId As String = String.Empty

        Try

            Dim RowNull As Boolean = False

            If PendXFirmarGridView.RowCount > 0 Then
                'Validaciones la fin de que no pueda firmar un documento sin los campos obligatorios
                Select Case OptionValidate
                    Case 0
                        Dim PFTBal As New CLS_PasosFlujoDeTrabajoBAL

                        If PFTBal.GetPermisoFirmaDigit(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then

                            If PFTBal.GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then

                                DocId = PendXFirmarGridView.GetFocusedRowCellValue("Id")

                                If IsDBNull(PendXFirmarGridView.GetFocusedRowCellValue("Adjunto")) Then

                                    Throw New Exception("No se encontró ningún archivo adjunto.")

                                Else

                                    ' The cell value is used as a Boolean here, so "Adjunto" is
                                    ' expected to hold True or False.
                                    If Not PendXFirmarGridView.GetFocusedRowCellValue("Adjunto") Then

                                        Throw New Exception("No se encontró ningún archivo adjunto.")

                                    End If

                                End If

                            End If

                        End If

                    Case 1

                        Dim PFTBal As New CLS_PasosFlujoDeTrabajoBAL

                        If PFTBal.GetPermisoFirmaDigit(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then

                            If PFTBal.GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then

                                Dim RowS As Integer = PendXFirmarGridView.RowCount - 1
                                For i As Integer = 0 To RowS

                                    DocId = PendXFirmarGridView.GetRowCellValue(i, "Id")

                                    If IsDBNull(PendXFirmarGridView.GetRowCellValue(i, "Adjunto")) Then

                                        Throw New Exception("No se encontró ningún archivo adjunto.")

                                    Else

                                        If Not PendXFirmarGridView.GetRowCellValue(i, "Adjunto") Then

                                            Throw New Exception("No se encontró ningún archivo adjunto.")

                                        End If

                                    End If

                                Next

                            End If

                        End If

                End Select

            End If

            Return True

        Catch ex As Exception

            Throw New Exception(String.Format("Imposible firmar, el documento [{0}] no tiene un archivo adjunto.", DocId))

        End Try

    End Function


    ''' <summary>
    ''' Gives currency format "c2" to Double columns whose field name contains a money word such as
    ''' "importe" or "saldo". Id, num_doc and folio are excluded. Example: a Double column
    ''' "ImporteTotal" holding 1234.5 shows as currency with two decimals in the current culture.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub ValidaGridTipos(ByVal dgv As GridView)

        Try

            For Each column As GridColumn In dgv.Columns

                With column

                    If .FieldName.ToLower <> "num_doc" And .FieldName.ToLower <> "id" And .FieldName.ToLower <> "folio" Then

                        If .FieldName.ToLower.Contains("total") _
                        Or .FieldName.ToLower.Contains("subtotal") _
                        Or .FieldName.ToLower.Contains("iva") _
                        Or .FieldName.ToLower.Contains("importe") _
                        Or .FieldName.ToLower.Contains("coste") _
                        Or .FieldName.ToLower.Contains("precio") _
                        Or .FieldName.ToLower.Contains("valor") _
                        Or .FieldName.ToLower.Contains("monto") _
                        Or .FieldName.ToLower.Contains("tarifa") _
                        Or .FieldName.ToLower.Contains("presupuesto") _
                        Or .FieldName.ToLower.Contains("abono") _
                        Or .FieldName.ToLower.Contains("credito") _
                        Or .FieldName.ToLower.Contains("descuento") _
                        Or .FieldName.ToLower.Contains("ganancia") _
                        Or .FieldName.ToLower.Contains("isan") _
                        Or .FieldName.ToLower.Contains("saldo") Then

                            ' Only Double columns qualify; in the draft table that means template
                            ' fields of type NUMERO.
                            If .ColumnType.Name = "Double" Then
                                .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                .DisplayFormat.FormatString = "c2"
                            End If

                        End If

                    End If

                End With

            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Hides each column whose FieldName is not in m_ColGrid. It never makes a column visible
    ''' again, and bFound is reset after each column so one match does not carry to the next.
    ''' </summary>
    Private Sub ColVisibleGrid(ByVal dgv As GridView)

        Try
            Dim bFound As Boolean = False
            For Each column As GridColumn In dgv.Columns

                For Each col As GridColumn In m_ColGrid

                    If column.FieldName = col.FieldName Then

                        bFound = True

                        Exit For

                    End If

                Next

                If bFound = False Then column.Visible = False

                bFound = False

            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Prepares the form: fills the batch key and folio filter from the series, builds a default
    ''' description, binds and trims the pending grid, then builds the draft and preloads DocIds.
    ''' Any failure shows one message and skips the remaining steps.
    ''' </summary>
    Private Sub xEBD440010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Me.Text = "Firmas por lote"
            Me.FormNameBarStaticItem.Caption = Me.Name

            ' With no series, the message names the workflow step or the signing group, depending
            ' on the cycle type.
            If m_MatriculaInfo IsNot Nothing Then
                ClaveLoteTextEdit.Text = m_MatriculaInfo.Serie
                FiltroTextEdit.Text = m_MatriculaInfo.NextFol
            Else
                If m_CicloFirmasInfo IsNot Nothing Then
                    Throw New Exception($"No se encontró una serie asignada a este {If(m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, "paso de flujo de trabajo", "Grupo firmante")}")
                Else
                    Throw New Exception("No se encontró el ciclo de firmas")
                End If
            End If

            Dim GrupoBal As New CLS_GruposFirmantesBAL
            Dim Grupos As New CLS_GruposFirmantesInfo
            Grupos = GrupoBal.GetEntityObject(GrupoFirmanteId)

            ' Default batch description joined by hyphens: short date, group Clave, next folio,
            ' user initials. Example: Clave "G1" and NextFol 15 give "<date>-G1-15-<initials>".
            DescripcionTextEdit.Text = $"{Now.ToShortDateString}-{$"{Grupos.Clave}-{MatriculaInfo.NextFol}"}-{gUsuario.Iniciales}"

            PendXFirmarGridView.ViewCaption = "Pendientes por firmar"
            LoteGridView.ViewCaption = "Borrador"
            ' After binding, the last pending column is removed and ColVisibleGrid hides the ones
            ' not listed in m_ColGrid.
            PendXFirmarGridControl.DataSource = dtPendienteXFirmar

            'Esconder columna adicional
            PendXFirmarGridView.Columns.RemoveAt(PendXFirmarGridView.Columns.Count - 1)


            'Grid para pendientes
            ColVisibleGrid(PendXFirmarGridView)

            ' With a group set, Mensaje and Nota are hidden, and Adjunto too when the digitizer is
            ' active. Hidden cells keep their values, so attachment validation can still read
            ' "Adjunto". Only "Lote" is checked for existence, and it is hidden when batch signing
            ' is on.
            If Me.m_GrupoFirmanteId > 0 Then
                Dim PFTbal As New CLS_PasosFlujoDeTrabajoBAL
                If PFTbal.GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then
                    Me.PendXFirmarGridView.Columns("Mensaje").Visible = False
                    Me.PendXFirmarGridView.Columns("Nota").Visible = False
                    Me.PendXFirmarGridView.Columns("Adjunto").Visible = False

                    If CicloFirmasInfo.ActivarFirmaLote Then
                        If Me.PendXFirmarGridView.Columns("Lote") IsNot Nothing Then Me.PendXFirmarGridView.Columns("Lote").Visible = False
                    End If
                Else
                    Me.PendXFirmarGridView.Columns("Mensaje").Visible = False
                    Me.PendXFirmarGridView.Columns("Nota").Visible = False

                    If CicloFirmasInfo.ActivarFirmaLote Then
                        If Me.PendXFirmarGridView.Columns("Lote") IsNot Nothing Then Me.PendXFirmarGridView.Columns("Lote").Visible = False
                    End If
                End If
                ValidaGridTipos(PendXFirmarGridView)
            End If

            'Borrador
            InitDataTable()

            BotonConfGroupControl.AutoSize = True

            ' InitDataTable has built the draft table by now, which AddDocById needs. Thirty or
            ' more ids show a wait form whose text AddDocById updates.
            If m_DocIds.Length > 0 Then
                If m_DocIds.Length >= 30 AndAlso Not LoteSplashScreenManager.IsSplashFormVisible Then
                    LoteSplashScreenManager.ShowWaitForm()
                    LoteSplashScreenManager.SetWaitFormCaption($"Validando documentos...")
                End If
                AddDocById(m_DocIds)
                If LoteSplashScreenManager.IsSplashFormVisible Then LoteSplashScreenManager.CloseWaitForm()
            Else

                PendXFirmarGridView.BestFitColumns()
                LoteGridView.BestFitColumns()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the focused pending row into the draft. Validation runs first, so a missing field or
    ''' attachment shows a message and nothing is moved.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        'Agrega Lote
        Try

            If PendXFirmarGridView.RowCount > 0 Then

                ValidarCamposObligatorios(0)
                ValidarArchivosDigitalizador(0)

                ' The source row is taken before AddNewRow moves focus in the draft grid.
                Dim RowHandle1 As Integer = PendXFirmarGridView.FocusedRowHandle
                Dim Row1 As DataRowView = PendXFirmarGridView.GetRow(RowHandle1)

                LoteGridView.AddNewRow()

                Dim RowHandle As Integer = LoteGridView.FocusedRowHandle
                Dim FieldsCollection As CLS_Template_Field_Collection = CargaCampos()
                Dim soCol As GridColumn = PendXFirmarGridView.Columns.ColumnByFieldName("Id")

                If soCol Is Nothing Then
                    soCol = PendXFirmarGridView.Columns.ColumnByFieldName("ID")
                End If
                If soCol Is Nothing Then
                    soCol = PendXFirmarGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If


                If soCol IsNot Nothing Then
                    If FieldsCollection IsNot Nothing Then

                        LoteGridView.SetRowCellValue(RowHandle, "Id", Row1("Id"))

                        For Each Field As CLS_Template_Fields In FieldsCollection
                            If Field.SectionType = "E" Then
                                LoteGridView.SetRowCellValue(RowHandle, Field.Description, Row1(Field.Description))
                            End If

                        Next
                    End If
                End If


                LoteGridView.UpdateCurrentRow()
                PendXFirmarGridView.DeleteRow(RowHandle1)


                LoteGridView.BestFitColumns()
                SortColumnsById(1)

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Moves every pending row into the draft after validating all of them. The For limit is
    ''' evaluated once: each pass takes the focused row and deletes it, and focus falls to the next
    ''' row. Example: 40 rows give 40 passes, and since that is 30 or more the wait form shows
    ''' "Documento 1 de 40...".
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        'Agrega a lote todos
        Try

            If PendXFirmarGridView.DataRowCount > 0 Then

                ValidarCamposObligatorios(1)

                ValidarArchivosDigitalizador(1)

                Dim RowS As Integer = PendXFirmarGridView.RowCount - 1
                ' Toolbar handlers test bEnableEvents, so it stays False during the bulk move and
                ' is restored on both the normal and the error path.
                If bEnableEvents Then bEnableEvents = False
                If PendXFirmarGridView.RowCount >= 30 AndAlso Not LoteSplashScreenManager.IsSplashFormVisible Then
                    LoteSplashScreenManager.ShowWaitForm()
                    LoteSplashScreenManager.SetWaitFormCaption("Validando documentos...")
                End If
                For i As Integer = 0 To PendXFirmarGridView.RowCount - 1
                    If LoteSplashScreenManager.IsSplashFormVisible Then
                        LoteSplashScreenManager.SetWaitFormDescription($"Documento {i + 1} de {RowS + 1}...")
                    End If

                    Dim RowHandle1 As Integer = PendXFirmarGridView.FocusedRowHandle
                    Dim Row1 As DataRowView = PendXFirmarGridView.GetRow(RowHandle1)

                    LoteGridView.AddNewRow()

                    Dim RowHandle As Integer = LoteGridView.FocusedRowHandle

                    Dim FieldsCollection As CLS_Template_Field_Collection = CargaCampos()
                    Dim soCol As GridColumn = PendXFirmarGridView.Columns.ColumnByFieldName("Id")

                    If soCol Is Nothing Then
                        soCol = PendXFirmarGridView.Columns.ColumnByFieldName("ID")
                    End If
                    If soCol Is Nothing Then
                        soCol = PendXFirmarGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If

                    If soCol IsNot Nothing Then
                        If FieldsCollection IsNot Nothing Then

                            LoteGridView.SetRowCellValue(RowHandle, "Id", Row1("Id"))

                            For Each Field As CLS_Template_Fields In FieldsCollection
                                If Field.SectionType = "E" Then
                                    LoteGridView.SetRowCellValue(RowHandle, Field.Description, Row1(Field.Description))
                                End If

                            Next
                        End If
                    End If

                    LoteGridView.UpdateCurrentRow()
                    PendXFirmarGridView.DeleteRow(RowHandle1)
                    SortColumnsById(1)
                Next
                LoteGridView.BestFitColumns()
            End If

            If LoteSplashScreenManager.IsSplashFormVisible Then LoteSplashScreenManager.CloseWaitForm()
            bEnableEvents = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If LoteSplashScreenManager.IsSplashFormVisible Then LoteSplashScreenManager.CloseWaitForm()
            bEnableEvents = True
        End Try

    End Sub

    ''' <summary>
    ''' Moves the focused draft row back to the pending grid using the same name-based copy, without
    ''' validation.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        'Remueve un registro en Lote

        Try

            If LoteGridView.RowCount > 0 Then

                Dim RowHandle1 As Integer = LoteGridView.FocusedRowHandle
                Dim Row1 As DataRowView = LoteGridView.GetRow(RowHandle1)

                PendXFirmarGridView.AddNewRow()

                Dim RowHandle As Integer = PendXFirmarGridView.FocusedRowHandle
                Dim FieldsCollection As CLS_Template_Field_Collection = CargaCampos()
                Dim soCol As GridColumn = LoteGridView.Columns.ColumnByFieldName("Id")

                If soCol Is Nothing Then
                    soCol = LoteGridView.Columns.ColumnByFieldName("ID")
                End If
                If soCol Is Nothing Then
                    soCol = LoteGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If

                If soCol IsNot Nothing Then
                    If FieldsCollection IsNot Nothing Then

                        PendXFirmarGridView.SetRowCellValue(RowHandle, "Id", Row1("Id"))

                        For Each Field As CLS_Template_Fields In FieldsCollection
                            If Field.SectionType = "E" Then
                                PendXFirmarGridView.SetRowCellValue(RowHandle, Field.Description, Row1(Field.Description))
                            End If

                        Next
                    End If
                End If

                PendXFirmarGridView.UpdateCurrentRow()
                LoteGridView.DeleteRow(RowHandle1)

                PendXFirmarGridView.BestFitColumns()
                SortColumnsById(0)

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Moves every draft row back to pending, taking the focused row on each pass as the bulk add
    ''' does. The flag and wait form are restored inside the If and again in the Catch.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Try
            'Agrega a Pendientes-Lote

            If LoteGridView.RowCount > 0 Then
                Dim RowS As Integer = LoteGridView.RowCount - 1
                If bEnableEvents Then bEnableEvents = False
                If LoteGridView.RowCount >= 30 AndAlso Not LoteSplashScreenManager.IsSplashFormVisible Then
                    LoteSplashScreenManager.ShowWaitForm()
                    LoteSplashScreenManager.SetWaitFormCaption("Validando documentos...")
                End If

                For i As Integer = 0 To LoteGridView.RowCount - 1
                    If LoteSplashScreenManager.IsSplashFormVisible Then
                        LoteSplashScreenManager.SetWaitFormDescription($"Documento {i + 1} de {RowS + 1}...")
                    End If
                    Dim RowHandle1 As Integer = LoteGridView.FocusedRowHandle
                    Dim Row1 As DataRowView = LoteGridView.GetRow(RowHandle1)

                    PendXFirmarGridView.AddNewRow()

                    Dim RowHandle As Integer = PendXFirmarGridView.FocusedRowHandle
                    Dim FieldsCollection As CLS_Template_Field_Collection = CargaCampos()
                    Dim soCol As GridColumn = LoteGridView.Columns.ColumnByFieldName("Id")

                    If soCol Is Nothing Then
                        soCol = LoteGridView.Columns.ColumnByFieldName("ID")

                    End If
                    If soCol Is Nothing Then
                        soCol = LoteGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If
                    If soCol IsNot Nothing Then
                        If FieldsCollection IsNot Nothing Then

                            PendXFirmarGridView.SetRowCellValue(RowHandle, "Id", Row1("Id"))

                            For Each Field As CLS_Template_Fields In FieldsCollection
                                If Field.SectionType = "E" Then
                                    PendXFirmarGridView.SetRowCellValue(RowHandle, Field.Description, Row1(Field.Description))
                                End If

                            Next
                        End If
                    End If

                    PendXFirmarGridView.UpdateCurrentRow()
                    LoteGridView.DeleteRow(RowHandle1)
                    SortColumnsById(0)

                Next
                PendXFirmarGridView.BestFitColumns()
                If LoteSplashScreenManager.IsSplashFormVisible Then LoteSplashScreenManager.CloseWaitForm()
                bEnableEvents = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If LoteSplashScreenManager.IsSplashFormVisible Then LoteSplashScreenManager.CloseWaitForm()
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Signs all draft documents, then records the batch and advances the folio. The order matters:
    ''' FirmarDocumento saves signatures before SaveLote runs, so a refused or failed SaveLote
    ''' leaves those signatures in place. An empty draft does nothing.
    ''' </summary>
    Private Sub FirmaLoteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FirmaLoteBarButtonItem.ItemClick

        'Firmas
        If bEnableEvents Then

            bEnableEvents = False

            Try

                SetProgramMessage("Cargamos la configuración del ciclo de firmas...")

                If CicloFirmasInfo IsNot Nothing AndAlso CicloFirmasInfo.Id > 0 Then

                    If LoteGridView.RowCount > 0 Then

                        Dim cancelar As Integer = 0

                        ' Array sized to the draft row count and filled with each row's Id,
                        ' converted from the untyped Id column to Integer.
                        Dim docId(LoteGridView.RowCount - 1) As Integer

                        SetProgramMessage("Sacamos el nombre de la columna del id")

                        For i As Integer = 0 To LoteGridView.RowCount - 1

                            docId(i) = LoteGridView.GetRowCellValue(i, "Id")

                        Next
                        If docId.Length > 0 Then
                            FirmarDocumento(CicloFirmasInfo, docId, cancelar)

                            ' False only when the credential dialog was cancelled. Then no batch
                            ' is saved, and EndIt keeps its value.
                            If Firmando Then

                                SetProgramMessage("Guardando el lote")

                                ' SaveLote shows its own message first. This exception then
                                ' reaches the Catch, and EndIt decides whether Finally closes the
                                ' form.
                                If Not SaveLote() Then

                                    Throw New Exception("Error al intentar registrar el lote")

                                End If

                                SetProgramMessage("Actualizando folio")

                                ' Advances the series after the batch is saved, so the next batch
                                ' gets a new NextFol.
                                MatriculaBal.UpdateFol(MatriculaInfo.Serie)

                                MessageBox.Show("Proceso finalizado.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                ' The batch report accepts exactly one variable, the batch
                                ' description. Other variable counts, an empty description or a
                                ' report failure show the same notice.
                                If Not IsDBNull(CicloFirmasInfo.ReporteLotes) AndAlso CicloFirmasInfo.ReporteLotes > 0 Then
                                    If MessageBox.Show($"¿Desea visualizar el reporte del lote?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        Dim ReportInfo As CLS_ReportInfo = ReportBAL.GetReport(CicloFirmasInfo.ReporteLotes)
                                        Dim ReportVars As List(Of CLS_ReportQuestionInfo) = ReportBAL.GetReportVariables(CicloFirmasInfo.ReporteLotes)
                                        'Reporte
                                        Dim Report As New CLS_Report
                                        Dim ArrVariables As New ArrayList

                                        If Not String.IsNullOrWhiteSpace(DescripcionTextEdit.Text) Then
                                            If ReportVars IsNot Nothing AndAlso ReportVars.Count = 1 Then
                                                ArrVariables.Add(DescripcionTextEdit.Text)
                                                Try
                                                    Report.PerformReport(ReportInfo.Id, ArrVariables, 0)
                                                Catch ex As Exception
                                                    MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                End Try
                                            Else
                                                MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        Else
                                            MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If

                                    End If
                                End If

                            End If
                        Else
                            Throw New Exception($"Error al intentar obtener los documentos del lote")
                        End If

                    End If
                Else
                    MessageBox.Show(String.Format("No encontré el ciclo de firmas especificado [{0}]", CicloFirmasInfo?.Id), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("FirmaLoteBarButtonItem_ItemClick: {0}", ex.Message))
            Finally

                SetProgramMessage("")

                Me.Cursor = Cursors.Default
                bEnableEvents = True

                ' Dispose and Close run only after the flags and cursor have been reset.
                If EndIt = True Then
                    Me.Dispose()
                    Me.Close()
                End If

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Print preview of the draft grid, guarded by bEnableEvents and run only when the draft has
    ''' rows.
    ''' </summary>
    Private Sub VistaPreliminarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VistaPreliminarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor


            Try

                If LoteGridView.RowCount > 0 Then
                    SetProgramMessage("Ejecutando vista preliminar...")

                    LoteGridControl.ShowPrintPreview()

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Exports the draft grid to an Excel file and opens it. The flag and cursor are restored in
    ''' Finally.
    ''' </summary>
    Private Sub ExportToExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportToExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            Try

                If LoteGridView.RowCount > 0 Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    SetProgramMessage("Exportando al archivo de Excel...")

                    CLS_Excel.ExportAndOpenExcelFile(LoteGridControl)

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toggles the find panel on both grids together, deciding from the pending grid's state.
    ''' </summary>
    Private Sub BuscarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BuscarBarButtonItem.ItemClick

        If PendXFirmarGridView.IsFindPanelVisible Then
            PendXFirmarGridView.OptionsFind.AlwaysVisible = False
            LoteGridView.OptionsFind.AlwaysVisible = False
        Else
            PendXFirmarGridView.OptionsFind.AlwaysVisible = True
            LoteGridView.OptionsFind.AlwaysVisible = True
        End If

    End Sub

End Class
