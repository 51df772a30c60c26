' Runs the ribbon buttons of a subset grid form: e-mailing documents, Excel export, print preview,
' the find panel, saving and refreshing, the signing workflow (sign, cancel, discard) and
' call-center follow-ups. Most handlers test the shared bEnableEvents flag, clear it on entry and
' restore it in Finally, along with the cursor and the status message, so a click that arrives
' while one of them runs is ignored. The document handlers choose an id column, Id first (also ID
' when signing) and then NUM_DOC, and read the checked rows through TempGridCheckMarksSelection.
' Sign and Cancel run the workflow, start a reload by clicking Update, wait for it with
' WaitForRefresh, and then write per-document results into a Mensaje column of the reloaded table
' held in SubsetDataTable.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace eBOOK.Forms
Partial Public Class xEBC560013

#Region "Forms Controls Dedalrations"

#Region "Form Data Information"

    ''' <summary>
    ''' Holds the grid's data source after a sign, cancel or discard refresh. It is read as a
    ''' DataTable so that a Mensaje column can be added for per-document results.
    ''' </summary>
    Private SubsetDataTable As DataTable

    'Information for the help/Schedule
    Private m_ScheduleConfigInfo As CLS_ScheduleConfigInfo

#End Region 'Forms Data Information

#End Region 'Forms Controls Dedalrations

#Region "Properties"

    'Solo preguntamos el grupo cuando quieran firmar

#End Region 'Properties

#Region "Form Events"

#Region "Ribbon Control Events"

#Region "Invoice Buttons"

#Region "SendEmail xli"

    ''' <summary>
    ''' Sends one e-mail per document. It needs at least one checked row, a subset with
    ''' DisplayEmailButton set, at least one selected e-mail field and a template. If any of the
    ''' last three is missing, the handler ends with no message.
    ''' </summary>
    Private Sub SendEmailBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendEmailBarButtonItem.ItemClick

        ' While bEnableEvents is False the click is ignored. The flag is cleared next and restored
        ' in Finally on every path out of the Try.
        If Me.bEnableEvents = False Then Exit Sub

        Try
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            ' This check comes first, so with no checked rows the warning is the only effect. That
            ' holds even for single-select subsets, which later send from the focused row.
            If Not TempGridCheckMarksSelection Is Nothing AndAlso TempGridCheckMarksSelection.SelectedCount > 0 Then
                If Not m_Subset Is Nothing AndAlso m_Subset.DisplayEmailButton Then

                    Dim EmailFields As List(Of String) = SubsetWinForms.GetSelectedEmailFields

                    If Not EmailFields Is Nothing AndAlso EmailFields.Count > 0 Then

                        Dim EmailTemplate As CLS_EmailTemplateInfo = CLS_Email.GetOrEditEmailTemplateConfig(m_Subset.EmailTemplate)

                        If Not EmailTemplate Is Nothing Then

                            If m_Subset.MultiSelect Then
                                If Not TempGridCheckMarksSelection Is Nothing AndAlso TempGridCheckMarksSelection.SelectedCount > 0 Then

                                    Dim emailAddress As String

                                    ' A new progress window is made for each run, and the outer
                                    ' Finally disposes of it even if something outside the per-row
                                    ' Try throws.
                                    Dim progress As New frmProgress

                                    Try

                                        ' The maximum is the number of checked rows, but the bar
                                        ' steps only after a successful send. With 5 rows and 1
                                        ' failure it stops at 4 of 5.
                                        progress.MaximumProgressValue = Me.TempGridCheckMarksSelection.SelectedCount
                                        ' The buttons stay disabled while sending and are enabled
                                        ' only after the loop has tried every row.
                                        progress.pnlButtons.Enabled = False

                                        progress.lblActionProgress.Text = "Detalle de acciones"

                                        progress.lblErrorLog.Text = "Problemas de envío"

                                        progress.Show()

                                        For i = 0 To TempGridCheckMarksSelection.SelectedCount - 1

                                            ' The Email cell is read from the row's DataRowView
                                            ' and trimmed. A DBNull value becomes an empty string
                                            ' through ToString and is reported as an invalid
                                            ' address.
                                            emailAddress = DirectCast(TempGridCheckMarksSelection.GetSelectedRow(i), System.Data.DataRowView).Item("Email").ToString.Trim

                                            If Not emailAddress Is Nothing AndAlso emailAddress <> "" AndAlso LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(emailAddress) Then

                                                ' A failure on one address is written to the error
                                                ' log and the loop moves on to the next row, so one
                                                ' bad send does not stop the batch.
                                                Try

                                                    progress.ActualAction = String.Format("Enviando correo a [{0}]...", emailAddress)
                                                    ' EnviaCorreo gets the row's NUM_DOC and its Email.
                                                    ' Both are read again from the same row and trimmed,
                                                    ' matching emailAddress.
                                                    EnviaCorreo(DirectCast(TempGridCheckMarksSelection.GetSelectedRow(i), System.Data.DataRowView).Item("NUM_DOC").ToString.Trim, DirectCast(TempGridCheckMarksSelection.GetSelectedRow(i), System.Data.DataRowView). _
                                                Item("Email").ToString.Trim)
                                                    progress.AppendToActionLog(String.Format("Envío de correo a [{0}] realizado correctamente.", emailAddress))

                                                    progress.PerformProgressStep()

                                                Catch ex As Exception

                                                    progress.AppendToErrorLog(String.Format("Al intentar enviar correo a [{0}]: {1}", emailAddress, ex.Message))

                                                End Try


                                            Else
                                                progress.AppendToErrorLog(String.Format("La dirección [{0}] no es válida.", emailAddress))
                                            End If

                                        Next

                                        ' After all rows are tried, the modeless window is hidden
                                        ' and shown again modally with its buttons on. Both logs
                                        ' stay on screen until the user closes it, and then it is
                                        ' closed and disposed.
                                        progress.ActualAction = "Envio de correo masivo finalizado correctamente."
                                        progress.pnlButtons.Enabled = True
                                        progress.Hide()

                                        progress.ShowDialog()

                                        progress.Close()

                                    Finally

                                        If Not progress Is Nothing Then
                                            progress.Dispose()
                                        End If

                                    End Try

                                End If

                            Else

                                ' The single-select path uses the focused row's raw cell values,
                                ' not the checked rows, and confirms with a message after the call
                                ' returns.
                                EnviaCorreo(Me.SubSetGridView.GetFocusedRowCellValue("NUM_DOC"), Me.SubSetGridView.GetFocusedRowCellValue("Email"))
                                MessageBox.Show("Correo enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            End If

                        End If

                    End If

                End If

            Else
                MessageBox.Show("Debe seleccionar al menos un registro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        Catch ex As Exception
            ' Any exception outside the per-row Try ends the run and is shown with the handler
            ' name in front of it.
            MessageBox.Show(String.Format("SendEmailBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try

    End Sub

#End Region 'SendEmail xli

#Region "ExportExcel"

    ''' <summary>
    ''' When the subset's SourceDetail is set, the export includes the detail view DetSubSetGridView
    ''' along with the master view. Otherwise it exports the grid control as a whole.
    ''' </summary>
    Private Sub ExportExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If Me.bEnableEvents = False Then Exit Sub

        Try
            Me.bEnableEvents = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Exportando al archivo de Excel...")

            If Me.SubSet.SourceDetail Then
                CLS_Excel.ExportAndOpenExcelFile(Me.SubsetGridControl, Me.SubSetGridView, DetSubSetGridView)
            Else
                CLS_Excel.ExportAndOpenExcelFile(Me.SubsetGridControl)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ExportExcelBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            ' The status text, cursor and flag are reset whether the export worked or threw.
            SetProgramMessage("")
            Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try

    End Sub

#End Region

#Region "PrintPreview"

    ''' <summary>
    ''' Shows the grid's print preview. It uses the same guard and Finally cleanup as the other
    ''' handlers.
    ''' </summary>
    Private Sub PrintPreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        If Me.bEnableEvents = False Then Exit Sub

        Me.bEnableEvents = False
        Cursor = Cursors.WaitCursor

        Try
            SetProgramMessage("Ejecutando vista preliminar...")

            Me.SubsetGridControl.ShowPrintPreview()

        Catch ex As Exception
            MessageBox.Show(String.Format("PrintPreviewBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region 'PrintPreview

#Region "Filter"

    ''' <summary>
    ''' Toggles the grid's find panel on each click. It does not test or change bEnableEvents.
    ''' </summary>
    Private Sub FilterBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FilterBarButtonItem.ItemClick

        If Not Me.SubSetGridView.IsFindPanelVisible Then
            Me.SubSetGridView.ShowFindPanel()
        Else
            Me.SubSetGridView.HideFindPanel()
        End If

    End Sub

#End Region '/Filter

#Region "Save"

    ''' <summary>
    ''' Saves the grid's data, confirms, and then reloads the grid unless the subset has filter
    ''' questions.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick

        If Me.bEnableEvents = False Then Exit Sub

        Me.bEnableEvents = False
        Cursor = Cursors.WaitCursor

        Try
            SetProgramMessage("Guardando la información en base de datos...")

            ' Focus leaves the grid before the save, which closes any open cell editor so its
            ' value reaches the data before SaveData reads it.
            Me.RibbonControl.Focus()

            Me.SubsetWinForms.SaveData()

            ' The confirmation appears before the reload. If the reload then throws, the user sees
            ' the save confirmation followed by the Catch message.
            MessageBox.Show("Datos guardados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

            SetProgramMessage("Cargando datos...")

            ' With filter questions present, the grid is not reloaded here and keeps its current
            ' rows.
            If Not Me.SubsetWinForms.HasFilterQuestions Then
                SetProgramMessage("Cargando los datos del subconjunto...")
                Me.SubsetWinForms.LoadDataSource()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region '/Save

#End Region 'Invoice Buttons

#Region "First Ribbon Button (Home)"

#Region "Update"

    ''' <summary>
    ''' This handler has no bEnableEvents check, so it runs on every click, including the
    ''' PerformClick calls made by Sign, Cancel and Discard.
    ''' </summary>
    Private Sub UpdateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UpdateBarButtonItem.ItemClick

        Splash.Show("Espere un momento", "Actualizando contenido...")
        ' Pumping messages here lets the splash paint before the reload starts.
        Application.DoEvents()
        ' Each click creates a new callback object and attaches CallBack_GralCallBack to that new
        ' object. WaitForRefresh reads this same CallBack's ThreadToRun.
        Me.SubsetWinForms.CallBack = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack

        AddHandler Me.SubsetWinForms.CallBack.GralCallBack, AddressOf CallBack_GralCallBack

        ' UpdateGridData runs on a new thread through RunMethod, so this handler returns before
        ' the grid has reloaded.
        Me.SubsetWinForms.CallBack.RunMethod(New Threading.Thread(Sub() UpdateGridData()))

    End Sub


#End Region 'Update

#End Region 'First Ribbon Button (Home)

#Region "Lotus WorkFlow"

#Region "Sign Document"

    ''' <summary>
    ''' Signs the checked documents through the subset's signature cycle. An empty grid does
    ''' nothing. When m_TipoFirma is 2 and any rows are checked, the documents are treated as
    ''' already signed and the handler stops.
    ''' </summary>
    Private Sub SignDocumentBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SignDocumentBarButtonItem.ItemClick

        If Me.bEnableEvents = False Then Exit Sub

        Me.bEnableEvents = False

        Try

            'Validar que la Actividad sea de tipo Subconjunto
            If Me.SubSetGridView.RowCount > 0 Then
                'Validamos que los documento no se encuentren firmados
                If m_TipoFirma = 2 AndAlso TempGridCheckMarksSelection.SelectedCount > 0 Then
                    System.Windows.Forms.MessageBox.Show(If(TempGridCheckMarksSelection.SelectedCount > 1, "Los documentos seleccionados ya se encuentran firmados", "El documento seleccionado ya se encuentra firmado"), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Exit Sub inside the Try still runs the Finally, so the flag, cursor and
                    ' status text are restored.
                    Exit Sub
                End If

                SetProgramMessage("Sacamos el nombre de la columna del id")
                Dim ColumnName As String = ""
                Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
                ' Columns are tried in the order Id, ID, NUM_DOC, and the first one found supplies
                ' the ids. If none exists, the handler stops with a message.
                GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                If GridCol Is Nothing Then
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("ID")
                End If
                If GridCol Is Nothing Then
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If
                If Not GridCol Is Nothing Then

                    SetProgramMessage("Cargamos la configuración del ciclo de firmas...")

                    Dim CicloDeFirmaBAL As New CLS_CicloDeFirmasBAL

                    Dim CicloFirma As CLS_CicloDeFirmasInfo
                    ' The cycle is looked up by the subset's IdCicloDeFirmas. A missing cycle, or
                    ' one whose Id is not above zero, ends with a message that shows the requested
                    ' id.
                    CicloFirma = CicloDeFirmaBAL.GetEntityObject(m_Subset.IdCicloDeFirmas)

                    If Not CicloFirma Is Nothing AndAlso CicloFirma.Id > 0 Then

                        ' Both validations run before any ids are collected. If either throws, the
                        ' Catch shows the message and nothing is signed.
                        ValidarCamposObligatorios()
                        ValidarArchivosDigitalizador()

                        SetProgramMessage("Ejecutamos el procedimiento de firmado...")


                        ' A Nothing result means there is nothing selected to sign. The Exit Sub
                        ' still passes through Finally.
                        Dim arrIds As Int32() = GetSelectedIds(GridCol, "")
                        If arrIds Is Nothing Then
                            MessageBox.Show("No hay elementos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        ' Signing passes m_TipoFirma and the GrupoFirmanteId property.
                        ' FirmaDocumento is kept so that its MensajesDataTable can be read after
                        ' the refresh.
                        Dim FirmaDocumento As New CLS_FIrmaDeDocumento
                        'Para la firma pasamos el cero
                        'la mayoria de las veces obtendremos el id unicamente, pero 
                        'hay casos donde obtendremos la fescha tambien (xinv25001 y xpur110021)
                        FirmaDocumento.FirmarDocumento(CicloFirma, arrIds, 0, Me.m_TipoFirma, Me.GrupoFirmanteId)

                        ' The check marks are cleared before the reload, so none stay on rows of
                        ' the old data.
                        If Not TempGridCheckMarksSelection Is Nothing Then
                            TempGridCheckMarksSelection.ClearSelection()
                        End If

                        ' The flag is re-opened here, before the refresh, instead of waiting for
                        ' Finally.
                        bEnableEvents = True
                        'Actualizar el grid
                        Me.UpdateBarButtonItem.PerformClick()
                        ' PerformClick runs Update at once, and that starts the reload thread.
                        ' WaitForRefresh holds this handler until the thread ends.
                        WaitForRefresh()
                        'obtener la nueva data set:
                        SubsetDataTable = Me.SubSetGridView.GridControl.DataSource

                        ' The Mensaje column is added to the reloaded table when the reload did
                        ' not supply one. SubsetMessageAdd then fills it from the signing
                        ' messages, using GridCol as the id column.
                        If Not SubsetDataTable.Columns.Contains("Mensaje") Then SubsetDataTable.Columns.Add("Mensaje")
                        SubsetMessageAdd(GridCol, FirmaDocumento.MensajesDataTable)

                        AgregaCampoSustitucion()
                        ImagColumNotaAdjunto()
                        ' When m_TipoFirma is 1, the closing message tells the user to check the
                        ' Mensaje column. Any other value gives a plain completion notice.
                        System.Windows.Forms.MessageBox.Show(If(Me.m_TipoFirma = 1, "Proceso finalizado. Revise la columna de mensaje", "Proceso finalizado."), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show(String.Format("No encontré el ciclo de firmas especificado [{0}]", m_Subset.IdCicloDeFirmas), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                Else
                    MessageBox.Show("No encontré en el subconjunto ninguna columna [Id] o [NUM_DOC] para poder firmar el documento.")
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

#End Region '/Sign Document

#Region "Cancel"
    ''' <summary>
    ''' Cancels the checked documents. It follows the signing flow but has no already-signed check
    ''' and no validations. It tries only Id and then NUM_DOC, and shows nothing if neither column
    ''' exists.
    ''' </summary>
    Private Sub CancelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CancelBarButtonItem.ItemClick

        If Me.bEnableEvents = False Then Exit Sub

        Me.bEnableEvents = False

        Try
            'Validar que la Actividad sea de tipo Subconjunto

            If Me.SubSetGridView.RowCount > 0 Then

                SetProgramMessage("Sacamos el nombre de la columna del id")
                Dim ColumnName As String = ""
                Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
                GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                If GridCol Is Nothing Then
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If
                If Not GridCol Is Nothing Then

                    SetProgramMessage("Cargamos la configuración del ciclo de firmas...")

                    Dim CicloDeFirmaBAL As New CLS_CicloDeFirmasBAL

                    Dim CicloFirma As CLS_CicloDeFirmasInfo
                    CicloFirma = CicloDeFirmaBAL.GetEntityObject(m_Subset.IdCicloDeFirmas)

                    If Not CicloFirma Is Nothing AndAlso CicloFirma.Id > 0 Then

                        SetProgramMessage("Ejecutamos el procedimiento de cancelado...")

                        Dim arrIds As Int32() = GetSelectedIds(GridCol, "")
                        If arrIds Is Nothing Then
                            MessageBox.Show("No hay elementos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        Dim FirmaDocumento As New CLS_FIrmaDeDocumento
                        ' Passes 1 where signing passes 0, and uses the m_GrupoFirmanteId field
                        ' directly instead of the GrupoFirmanteId property that signing uses.
                        FirmaDocumento.FirmarDocumento(CicloFirma, arrIds, 1, Me.m_TipoFirma, Me.m_GrupoFirmanteId)

                        If Not TempGridCheckMarksSelection Is Nothing Then
                            TempGridCheckMarksSelection.ClearSelection()
                        End If

                        bEnableEvents = True
                        'Actualizar el grid
                        Me.UpdateBarButtonItem.PerformClick()
                        ' As in signing, the Mensaje table is read only after the reload thread
                        ' has finished.
                        WaitForRefresh()
                        'obtener la nueva data set:
                        SubsetDataTable = Me.SubSetGridView.GridControl.DataSource

                        If Not SubsetDataTable.Columns.Contains("Mensaje") Then SubsetDataTable.Columns.Add("Mensaje")

                        SubsetMessageAdd(GridCol, FirmaDocumento.MensajesDataTable)

                        ' Unlike signing, the view is updated once more after the messages are
                        ' written.
                        UpdateSubsetGridView()

                        ' A new check-mark helper is bound to the reloaded view, so later handlers
                        ' read their selection through this object.
                        TempGridCheckMarksSelection = New LORVAVEX.MINETRA.WinForms.Common.GridCheckMarksSelection(Me.SubSetGridView)

                        AgregaCampoSustitucion()
                        ImagColumNotaAdjunto()

                        MessageBox.Show("Proceso finalizado. Revise la columna de mensaje", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(String.Format("No encontré el ciclo de firmas especificado [{0}]", m_Subset.IdCicloDeFirmas), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub
#End Region

#Region "Discard"

    ''' <summary>
    ''' Discards the checked documents after the user confirms. ValidarCamposObligatorios runs
    ''' before the column lookup, so if it throws the handler stops before anything else happens.
    ''' </summary>
    Private Sub DescartarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DescartarBarButtonItem.ItemClick
        If Me.bEnableEvents = False Then Exit Sub
        Me.bEnableEvents = False
        Try
            'Validar que la Actividad sea de tipo Subconjunto
            If Me.SubSetGridView.RowCount > 0 Then
                SetProgramMessage("Sacamos el nombre de la columna del id")

                ValidarCamposObligatorios()

                Dim ColumnName As String = ""
                Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
                GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                If GridCol Is Nothing Then
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If
                If Not GridCol Is Nothing Then

                    SetProgramMessage("Cargamos la configuración del ciclo de firmas...")

                    Dim CicloDeFirmaBAL As New CLS_CicloDeFirmasBAL

                    Dim CicloFirma As CLS_CicloDeFirmasInfo
                    CicloFirma = CicloDeFirmaBAL.GetEntityObject(m_Subset.IdCicloDeFirmas)

                    If Not CicloFirma Is Nothing AndAlso CicloFirma.Id > 0 Then

                        SetProgramMessage("Ejecutamos el procedimiento de descartado...")

                        Dim arrIds As Int32() = GetSelectedIds(GridCol, "")
                        If arrIds Is Nothing Then
                            MessageBox.Show("No hay elementos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        ' With one id, for example {57}, the question names folio [57]. With two
                        ' or more ids it uses the general plural text.
                        Dim msg As String = If(arrIds.Length > 1, "¿Desea continuar y Descartar los documentos seleccionados?", String.Format("¿Desea continuar y Descartar el documento con folio [{0}]?", arrIds(0)))
                        ' Choosing Cancel in the dialog leaves the documents and the grid
                        ' unchanged, and the Finally still restores the flag.
                        If MessageBox.Show(msg, "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

                            Dim FirmaDocumento As New CLS_FIrmaDeDocumento
                            ' Discarding takes the ids and the cycle's BookId, not the whole cycle
                            ' object.
                            FirmaDocumento.DescartarDocumento(arrIds, CicloFirma.BookId)

                            If Not TempGridCheckMarksSelection Is Nothing Then
                                TempGridCheckMarksSelection.ClearSelection()
                            End If

                            ' The flag is re-opened so that the Update click below can run the
                            ' reload as in signing.
                            bEnableEvents = True
                            'Actualizar el grid
                            Me.UpdateBarButtonItem.PerformClick()
                            'obtener la nueva data set:
                            SubsetDataTable = Me.SubSetGridView.GridControl.DataSource

                            ' Only the Mensaje column is made sure of here. No per-document
                            ' messages are written after a discard.
                            If Not SubsetDataTable.Columns.Contains("Mensaje") Then SubsetDataTable.Columns.Add("Mensaje")

                            Me.ImagColumNotaAdjunto()
                            AgregaCampoSustitucion()

                        End If

                    Else
                        MessageBox.Show(String.Format("No encontré el ciclo de firmas especificado [{0}]", m_Subset.IdCicloDeFirmas), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

#End Region '/Desacartar

#End Region 'Lotus WorkFlow

#Region "CallsCenter"

#Region "Registrar llamada"

    ''' <summary>
    ''' Opens the call-register form for exactly one checked document. This handler does not test or
    ''' change bEnableEvents.
    ''' </summary>
    Private Sub RegistrarLlamadaBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegistrarLlamadaBarButtonItem.ItemClick

        Try
            Dim answer1 As String = String.Empty
            'mando el cursor de espera
            Me.Cursor = Cursors.WaitCursor

            'Validamos que hayan una fila en el grid como minimo y que exista un solo row check. 
            If Me.SubSetGridView.RowCount > 0 Then
                ' Zero checked rows, or two or more, both give the "select only one" message. An
                ' empty grid does nothing.
                If Me.TempGridCheckMarksSelection.SelectedCount = 1 Then

                    SetProgramMessage("Sacamos el nombre de la columna del id")
                    Dim HelpId1 As Int32 = 0
                    Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                    If GridCol Is Nothing Then
                        GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If
                    If Not GridCol Is Nothing Then

                        SetProgramMessage("Cargamos el form de registro de llamadas...")

                        Dim help1BAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_HELP

                        ' m_ScheduleConfigInfo must already be set. If it is Nothing, reading
                        ' Help1Id throws and the Catch shows the error.
                        Dim help1BALObj As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = help1BAL.GetHelp(m_ScheduleConfigInfo.Help1Id)

                        ' The id column value of the checked row goes through CInt. A NUM_DOC that
                        ' is not numeric throws into the Catch.
                        HelpId1 = CInt(DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(GridCol.FieldName))

                        'Necesitamos tomar la forma de registrar una llamada
                        Using frmClientRegister As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC150011

                            With frmClientRegister

                                .InitialScheduleConfiguration = m_ScheduleConfigInfo
                                .UserId = PROCNASA.GLOBAL.gUsuario.ID
                                'Esta propiedad es para poder validar que no se este registrando una llamada para un cliente nuevo. 
                                .HelpId1 = HelpId1
                                If help1BALObj.Id > 0 Then

                                    ' answer1 starts empty, so the lookup always runs. With id 42
                                    ' the filter is "num_doc = 42", and Field1 of the first
                                    ' matching row becomes the answer. If no row matches, the
                                    ' answer stays empty.
                                    If String.IsNullOrEmpty(answer1) Then
                                        Dim DTtemp As DataTable = help1BAL.GetHelpTable(help1BALObj, String.Format("{0} = {1}", "num_doc", HelpId1))
                                        If Not DTtemp Is Nothing AndAlso DTtemp.Rows.Count > 0 Then answer1 = DTtemp.Rows(0)(help1BALObj.Field1).ToString.Trim
                                    End If

                                    ' The label is Header1 followed by the answer. A Header1 of
                                    ' "Cliente" with answer "X" gives "Cliente: X", and with an
                                    ' empty answer gives "Cliente: ".
                                    .Help1Answer = String.Format("{0}: {1}", help1BALObj.Header1, answer1)
                                Else
                                    ' Without a Help1, the label uses column index 1, the second
                                    ' column of the checked row.
                                    .Help1Answer = String.Format("Documento: {0}", DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(1).ToString)
                                End If

                                ' The dialog is modal, and the Using block disposes of the form
                                ' once it closes.
                                .ShowDialog()

                            End With

                        End Using

                    End If

                Else
                    MessageBox.Show("Seleccione solo un documento...", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("RegisterCallBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Calendarizar Seguimiento"

    ''' <summary>
    ''' Opens the follow-up scheduler for exactly one checked document. An empty grid does nothing,
    ''' and any other count of checked rows gives the "select only one" message.
    ''' </summary>
    Private Sub CalendarizarSeguimientoBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CalendarizarSeguimientoBarButtonItem.ItemClick

        Try
            'Mando el cursor de espera
            Me.Cursor = Cursors.WaitCursor

            'Validamos que hayan una fila en el grid como minimo y que exista un solo row check. 
            If Me.SubSetGridView.RowCount > 0 Then
                If Me.TempGridCheckMarksSelection.SelectedCount = 1 Then

                    SetProgramMessage("Sacamos el nombre de la columna del id")
                    Dim HelpId1 As Int32 = 0
                    Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn
                    GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                    If GridCol Is Nothing Then
                        GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If
                    If Not GridCol Is Nothing Then

                        SetProgramMessage("Cargamos el form de calendarización...")

                        ' As in the call register, the id column value goes through CInt, so a
                        ' value that is not numeric ends in the Catch.
                        HelpId1 = CInt(DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(GridCol.FieldName))

                        Using frmClinetCalendarScheduler As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC140011
                            With frmClinetCalendarScheduler
                                .InitialScheduleConfiguration = m_ScheduleConfigInfo
                                .UserId = PROCNASA.GLOBAL.gUsuario.ID
                                ' Here the numeric id itself is passed as Help1Answer, where the
                                ' call register passes a text label.
                                .Help1Answer = HelpId1
                                .ShowDialog()
                            End With
                        End Using

                    End If

                Else
                    MessageBox.Show("Seleccione solo un documento...", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("AddFollowUpBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try

    End Sub

#End Region

#Region "Historial Seguimientos"

    ''' <summary>
    ''' Shows the follow-up history of the one checked document, filtered by its id.
    ''' </summary>
    Private Sub HistoralSeguimientosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles HistoralSeguimientosBarButtonItem.ItemClick
        Try

            'Mando el cursor de espera
            Me.Cursor = Cursors.WaitCursor

            'Validamos que hayan una fila en el grid como minimo y que exista un solo row check. 
            If Me.SubSetGridView.RowCount > 0 Then
                If Me.TempGridCheckMarksSelection.SelectedCount = 1 Then

                    SetProgramMessage("Sacamos el nombre de la columna del id")

                    Dim helpId1 As Int32 = 0
                    Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn

                    GridCol = SubSetGridView.Columns.ColumnByFieldName("Id")
                    If GridCol Is Nothing Then
                        GridCol = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If
                    If Not GridCol Is Nothing Then

                        SetProgramMessage("Cargamos el historial del documento seleccionado...")

                        helpId1 = CInt(DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(GridCol.FieldName))

                        Using frmFollowUpHistory As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC100011
                            With frmFollowUpHistory
                                .InitialScheduleConfiguration = m_ScheduleConfigInfo
                                ' For id 42 the filter becomes "idhelp1 = 42".
                                .DesiredFilter = String.Format("idhelp1 = {0}", helpId1)
                                .GridTitle = "Historial de Seguimientos "

                                ' Column index 1 of the checked row names the document in the
                                ' title. For a value "X" the title becomes "Historial de
                                ' Seguimientos a X". An empty value leaves the base title with its
                                ' trailing space.
                                If Not String.IsNullOrEmpty(DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(1).ToString) Then
                                    .GridTitle += String.Format("a {0}", DirectCast(Me.TempGridCheckMarksSelection.GetSelectedRow(0), System.Data.DataRowView).Item(1).ToString)
                                End If

                                .ShowDialog()
                            End With
                        End Using

                    End If
                Else
                    MessageBox.Show("Seleccione solo un documento...", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("FollowUpHistoryBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' The refresh loads on a worker thread and hands its table to the grid through the message
    ''' loop; this waits for both, so that the table read after it is the refreshed one.
    ''' </summary>
    Private Sub WaitForRefresh()
        ' If the thread has already finished, the loop body never runs. Otherwise messages are
        ' pumped so the form keeps painting while it waits.
        Do While Me.SubsetWinForms.CallBack.ThreadToRun.IsAlive
            Application.DoEvents()
        Loop
        ' One more pass after the thread ends delivers any message it posted just before
        ' finishing.
        Application.DoEvents()
    End Sub

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
