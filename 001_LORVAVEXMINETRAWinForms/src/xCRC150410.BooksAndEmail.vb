' Builds extra information tabs on the client form from the configured customer books, saves them
' back linked to the current client, and emails a contract report as a PDF to chosen contacts.
' CreateAdditionalInfoTabs fills AdditionalBooks and adds one tab per record. SaveAdditionalBooks
' walks those tabs and matches each control back to AdditionalBooks by book id. The send-contract
' button guards against re-entry with bEnableEvents and checks that the company was saved.
' SendEmailToContacts then uses GetRemitentes to pick recipients and GetPDFFileName to render,
' attach and later delete one PDF per recipient.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.CRM
Imports LORVAVEX.EVRERA

Partial Public Class xCRC150410

#Region "Private Variables Commun"

#End Region

#Region "AddInfo API"

    ''' <summary>
    ''' Reads every configured additional-info record into AdditionalBooks and adds one tab per
    ''' record to AditionalInfoXtraTabControl. A header relation gets a BookHeaderXtraUserControl, a
    ''' table relation gets a TabularBookXtraUserControl, and any other relation type gets an empty
    ''' tab. Errors show a message instead of propagating, so tabs added before a failure stay on
    ''' the form.
    ''' </summary>
    Private Sub CreateAdditionalInfoTabs()
        Try
            SetProgramMessage("Configurando los books de información adicional...")

            ' An empty CLS_CustomerAdditionalInfo is passed as the search criteria. The result is
            ' kept on the form so SaveAdditionalBooks can later match tabs to their records.
            AdditionalBooks = CoreFoundation.CRM.BusinessLayer.CLS_CustomerAdditionalBAL.FindBy(New CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo)
            If AdditionalBooks Is Nothing OrElse AdditionalBooks.Count <= 0 Then Exit Sub

            For Each objBook As CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo In AdditionalBooks
                Dim objTabPage As New DevExpress.XtraTab.XtraTabPage

                With objTabPage
                    .Text = objBook.PageName
                    .Tooltip = objBook.PageDescription

                    If objBook.RelationType = LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo.eRelationType.eHeader Then
                        Dim bookComprobanteHeader As New eBook.Controls.BookHeaderXtraUserControl
                        With bookComprobanteHeader
                            .BookId = objBook.BookId
                            ' The filter puts ClientId in without quotes, so the relation field is
                            ' compared as a number; field "ClientId" with id 42 gives "ClientId =
                            ' 42".
                            Dim FilterExp As String = String.Format("{0} = {1}", objBook.RelationFieldName, Me.ClientId)
                            Dim bdsTemp As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(objBook.BookId, FilterExp)

                            If bdsTemp.HeaderTable IsNot Nothing Then
                                ' With this default, rows added in the book automatically carry
                                ' the current client id.
                                bdsTemp.HeaderTable.Columns(objBook.RelationFieldName).DefaultValue = Me.ClientId
                                ' A client with no header row yet gets an empty one, so the header
                                ' control has a row to bind and edit.
                                If bdsTemp.HeaderTable.Rows.Count <= 0 Then
                                    Dim NewHeaderRow As DataRow = bdsTemp.HeaderTable.NewRow
                                    bdsTemp.HeaderTable.Rows.Add(NewHeaderRow)
                                End If

                                .BookDataset = bdsTemp
                                .ProgramMessageStaticBarItem = Me.StatusMinetraXtraStatusBar.ProgramMessageBarStaticItem
                                ' LoadControls runs after BookDataset and the status bar item are
                                ' assigned, since it works from that dataset.
                                .LoadControls()
                                .Dock = DockStyle.Fill

                                ' Writes the client id into the header field on the control. Only
                                ' a client with a positive id (already stored) asks for the
                                ' document number from the header table.
                                .objDocumentUI.WriteinHeaderField(objBook.RelationFieldName, Me.ClientId)
                                If Me.ClientId > 0 Then
                                    .objDocumentUI.SetDocumentNumber(bdsTemp.HeaderTable)
                                End If
                            End If
                        End With
                        .Controls.Add(bookComprobanteHeader)
                    ElseIf objBook.RelationType = LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo.eRelationType.eTable Then
                        ' Tabular books get the same filter and default value, but no empty row is
                        ' added and LoadControls is not called.
                        Dim bookComprobanteTabular As New TabularBookXtraUserControl
                        With bookComprobanteTabular
                            Dim FilterExp As String = String.Format("{0} = {1}", objBook.RelationFieldName, Me.ClientId)
                            Dim bdsTemp As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(objBook.BookId, FilterExp)

                            If bdsTemp.HeaderTable IsNot Nothing Then
                                bdsTemp.HeaderTable.Columns(objBook.RelationFieldName).DefaultValue = Me.ClientId
                                .BookDataset = bdsTemp
                                .BookId = objBook.BookId
                                .Dock = DockStyle.Fill
                            End If
                        End With

                        .Controls.Add(bookComprobanteTabular)
                    End If

                End With

                ' The tab is added even when HeaderTable was Nothing; the page then holds a
                ' control with no dataset assigned.
                Me.AditionalInfoXtraTabControl.TabPages.Add(objTabPage)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("CreateAdditionalInfoTabs: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Saves the book control on each tab from index 1 onward, leaving the first page out. Each
    ''' control is matched to its AdditionalBooks record by book id to find the relation field.
    ''' Header books get the client id written and then Save. Tabular books get the client id
    ''' written into every current grid row and then a dataset Update. Returns True after the loop
    ''' and shows a message on an exception.
    ''' </summary>
    Private Function SaveAdditionalBooks() As Boolean
        Try
            ' Count > 1 means at least one page exists beyond the first.
            If Me.AditionalInfoXtraTabControl.TabPages.Count > 1 AndAlso AdditionalBooks.Count > 0 Then

                For I = 1 To Me.AditionalInfoXtraTabControl.TabPages.Count - 1
                    ' Only the first control on each page is inspected, matching the single book
                    ' control that CreateAdditionalInfoTabs puts on each page.
                    Dim ctrBook As Object = AditionalInfoXtraTabControl.TabPages.Item(I).Controls.Item(0)

                    If ctrBook IsNot Nothing Then
                        ' The types are compared exactly, not with TypeOf, so a control derived
                        ' from either type matches neither branch.
                        If GetType(eBook.Controls.BookHeaderXtraUserControl).Equals(ctrBook.GetType()) Then
                            'Book header
                            Dim ctrBookHeader As eBook.Controls.BookHeaderXtraUserControl = CType(ctrBook, eBook.Controls.BookHeaderXtraUserControl)
                            Dim objBookAdditionalInfo As CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo = Nothing

                            ' The loop variable is declared outside the loop so the matching
                            ' record is still available after Exit For.
                            For Each objBookAdditionalInfo In AdditionalBooks
                                If objBookAdditionalInfo.BookId = ctrBookHeader.Book.Id Then
                                    Exit For
                                End If
                            Next

                            If objBookAdditionalInfo IsNot Nothing Then
                                ' The relation field is rewritten before Save, so a client whose
                                ' id was 0 when the tab was built is still linked with its current
                                ' id.
                                ctrBookHeader.objDocumentUI.WriteinHeaderField(objBookAdditionalInfo.RelationFieldName, Me.ClientId)
                                ctrBookHeader.Save()
                            End If
                        ElseIf GetType(TabularBookXtraUserControl).Equals(ctrBook.GetType()) Then
                            'Tabular book
                            Dim ctrBookTabular As TabularBookXtraUserControl = CType(ctrBook, TabularBookXtraUserControl)
                            Dim objBook As CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo = Nothing

                            For Each objBook In AdditionalBooks
                                If objBook.BookId = ctrBookTabular.Book.Id Then
                                    Exit For
                                End If
                            Next

                            If objBook IsNot Nothing Then
                                'Redo relation field in grid control
                                Dim newDataRows() As DataRow = CType(ctrBookTabular.BookGridControl.DataSource, DataTable).Select("", "", DataViewRowState.CurrentRows)
                                For Each RowToChange In newDataRows
                                    RowToChange(objBook.RelationFieldName) = Me.ClientId
                                Next

                                ' Update persists the dataset once every row's relation field
                                ' holds the client id.
                                ctrBookTabular.BookDataset.Update()
                            End If
                        End If
                    End If
                Next
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("SaveAdditionalBooks: {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "Bar Buttons"

    ''' <summary>
    ''' bEnableEvents is the re-entry guard. It is cleared while sending, and Finally restores it,
    ''' the cursor and the status message even if sending throws.
    ''' </summary>
    Private Sub SendContractBarLargeButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendContractBarLargeButtonItem.ItemClick
        If Not Me.bEnableEvents Then Exit Sub

        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The template and report ids come from ContractEmailTemplate and ContractReport.
            ' "CONVENIO" becomes the prefix of each generated PDF file name.
            If Me.CompanyHasBeenSaved() Then
                SendEmailToContacts("CONVENIO", Me.ContractEmailTemplate, Me.ContractReport)
            Else
                MessageBox.Show("Debe guardar los datos de la empresa para poder utilizar esta opción.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SendContractBarLargeButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Tools"

    ''' <summary>
    ''' Sends one email per chosen contact, each with its own PDF rendered from EmailReportId for
    ''' that contact's num_doc. The template is loaded once. In each body, {UserName} becomes the
    ''' current user's name, and {UserPhone} becomes the Telephone value from the user's
    ''' passwords-table row when that column exists. Each PDF is deleted after its email is sent.
    ''' </summary>
    Private Sub SendEmailToContacts(ByVal EmailName As String, ByVal EmailTemplateId As Integer, ByVal EmailReportId As Integer)
        Try
            ' All three settings must be present; a template or report id of 0 counts as missing
            ' configuration, and only the message is shown.
            If Not String.IsNullOrEmpty(EmailName) AndAlso EmailTemplateId > 0 AndAlso EmailReportId > 0 Then
                Dim dtContacts As DataTable = Me.ContactDataset.HeaderTable

                If dtContacts IsNot Nothing AndAlso dtContacts.Rows.Count > 0 Then
                    Dim dtRemitente As DataTable = GetRemitentes(dtContacts)

                    ' An empty selection (dialog cancelled or nothing checked) skips sending
                    ' silently, with no completion message.
                    If dtRemitente IsNot Nothing AndAlso dtRemitente.Rows.Count > 0 Then
                        Dim objEmailTemplateBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_EmailTemplate()
                        Dim objEmailTemplate As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_EmailTemplateInfo = objEmailTemplateBAL.GetEmailTemplate(EmailTemplateId)

                        SetProgramMessage("Enviando correos, espere un momento por favor...")
                        For Each row As DataRow In dtRemitente.Rows
                            Dim strEmail As String = row("Email").ToString.Trim()
                            Dim EstadoNombre As String = row("Name").ToString.Trim()
                            Dim numDoc As Integer = 0

                            ' A contact without a positive numeric num_doc is skipped with no
                            ' message, since that number is the report's first parameter.
                            If Not IsDBNull(row("num_doc")) AndAlso IsNumeric(row("num_doc")) AndAlso CInt(row("num_doc")) > 0 Then numDoc = CInt(row("num_doc"))

                            If numDoc > 0 Then
                                ' An invalid address ends the whole run through Exit Sub. Later
                                ' contacts are not emailed and the completion message is not
                                ' shown, but earlier contacts have already been sent theirs.
                                If Not String.IsNullOrEmpty(strEmail) AndAlso LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(strEmail) Then
                                    Dim lstDireccion As New List(Of String)

                                    lstDireccion.Add(strEmail)

                                    Dim lstRutaArchivoAdjunto As New List(Of String)

                                    SetProgramMessage("Generando archivo PDF...")
                                    ' GetPDFFileName returns an empty string on any failure, which
                                    ' leads to the per-contact message and then the next contact.
                                    Dim rstRutaArchivoPDF As String = GetPDFFileName(numDoc, EmailReportId, EmailName)

                                    If Not String.IsNullOrEmpty(rstRutaArchivoPDF) Then
                                        lstRutaArchivoAdjunto.Add(rstRutaArchivoPDF)

                                        SetProgramMessage(String.Format("Enviando correo a [{0}]...", EstadoNombre))
                                        Dim strMensaje As String = objEmailTemplate.Body
                                        strMensaje = Replace(strMensaje, "{UserName}", gUsuario.Nombre)

                                        ' Finds the current user's passwords-book row by initials.
                                        ' Single quotes are doubled so initials such as O'B give
                                        ' the valid filter "INICPW = 'O''B'".
                                        Dim bds As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset((New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()).BookName, String.Format("INICPW = '{0}'", Replace(gUsuario.Iniciales, "'", "''")))
                                        If bds.HeaderTable IsNot Nothing AndAlso bds.HeaderTable.Rows.Count > 0 AndAlso bds.HeaderTable.Columns.Contains("Telephone") Then
                                            strMensaje = Replace(strMensaje, "{UserPhone}", bds.HeaderTable.Rows(0)("Telephone").ToString().Trim())
                                        End If

                                        ' Server, port, credentials and the SSL flag come from
                                        ' WelraviaGeneralConfig; sender, display name and subject
                                        ' come from the template.
                                        LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(WelraviaGeneralConfig.SmtpServer,
                                                                                               WelraviaGeneralConfig.SmtpPort,
                                                                                               WelraviaGeneralConfig.SmtpLogin,
                                                                                               WelraviaGeneralConfig.SmtpPass,
                                                                                               objEmailTemplate.EmailSender,
                                                                                               objEmailTemplate.DisplayName,
                                                                                               lstDireccion,
                                                                                               objEmailTemplate.Subject,
                                                                                               strMensaje,
                                                                                               False,
                                                                                               True,
                                                                                               lstRutaArchivoAdjunto,
                                                                                               WelraviaGeneralConfig.SmtpSSL)

                                        ' Delete errors are ignored so a locked file does not stop
                                        ' the remaining sends.
                                        Try
                                            If System.IO.File.Exists(rstRutaArchivoPDF) Then
                                                System.IO.File.Delete(rstRutaArchivoPDF)
                                            End If
                                        Catch
                                        End Try
                                    Else
                                        MessageBox.Show(String.Format("No es posible generar el archivo pdf para el contacto [{0}]", EstadoNombre))
                                    End If
                                Else
                                    MessageBox.Show(String.Format("El correo del contacto: [{0}] no es un correo válido, favor de verificar.", EstadoNombre), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next

                        ' Also shown when the loop finishes with every contact skipped for lacking
                        ' num_doc.
                        MessageBox.Show("Envío de correo terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("Debe primero guardar los datos de algún contacto para poder utilizar esta opción.")
                End If
            Else
                MessageBox.Show("No tengo la configuración del reporte y plantilla para utilizar esta opción.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("SendEmailToContacts: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns a table with the same columns as dtContacts, holding the recipients to email. With
    ''' more than one contact, rows that are not deleted and have a positive numeric num_doc are
    ''' listed in the EA300030 checklist, and the checked ones are copied. With exactly one row,
    ''' that row is copied without asking. Returns Nothing when dtContacts is Nothing or an
    ''' exception occurs.
    ''' </summary>
    Private Function GetRemitentes(ByVal dtContacts As System.Data.DataTable) As System.Data.DataTable
        Try
            If dtContacts IsNot Nothing Then
                ' Clone copies the columns but no rows, so the result starts empty.
                Dim dtNewTable As DataTable = dtContacts.Clone()

                If dtContacts.Rows.Count > 1 Then
                    Using frmDestinatarios As New EA300030
                        With frmDestinatarios
                            .lblTitle.Text = "CONTACTOS DISPONIBLES"

                            Dim lstRowIndexes As New List(Of Integer)
                            For Each row As DataRow In dtContacts.Rows
                                If row.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(row("num_doc")) AndAlso IsNumeric(row("num_doc")) AndAlso CInt(row("num_doc")) > 0 Then
                                    .clbOptions.Items.Add(String.Format("{0} - {1}", row("Name").ToString.Trim(), row("Position").ToString.Trim()))
                                    ' lstRowIndexes maps each checklist position to its source
                                    ' row, because filtered rows leave gaps; if only rows 0 and 2
                                    ' qualify, checklist item 1 refers to row 2.
                                    lstRowIndexes.Add(dtContacts.Rows.IndexOf(row))
                                End If
                            Next

                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                For Each iRow As Integer In .clbOptions.CheckedIndices
                                    dtNewTable.ImportRow(dtContacts.Rows(lstRowIndexes(iRow)))
                                Next
                            End If
                        End With
                    End Using
                Else
                    ' Reached only with a single row, since the caller checks Rows.Count > 0. The
                    ' row is copied without the num_doc check; SendEmailToContacts checks num_doc
                    ' for each row itself.
                    dtNewTable.ImportRow(dtContacts.Rows(0))
                End If

                Return dtNewTable
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetRemitentes: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Renders report ReportId for one contact to a PDF file and returns its full path, or "" when
    ''' the report, its RPT path or its parameters cannot be resolved. The file name joins
    ''' ReportName, ContactId and a yyyyMMddHHmmss timestamp; "CONVENIO" and 15 give "CONVENIO15"
    ''' followed by 14 digits and ".pdf". The file goes under
    ''' StartupPath\USERS\&lt;initials&gt;\CRM\PDF\.
    ''' </summary>
    Private Function GetPDFFileName(ByVal ContactId As Integer, ByVal ReportId As Integer, ByVal ReportName As String) As String
        Try
            Dim objReportBAL As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()
            Dim objReport As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = objReportBAL.GetReport(ReportId)

            ' An Id of 0 or less means the report configuration was not found.
            If objReport.Id > 0 Then
                Dim strReportFileName As String = objReportBAL.GetRPTFilePath(Application.StartupPath, ReportId)
                If Not String.IsNullOrEmpty(strReportFileName) Then
                    Dim bIsOK = True
                    ' The values are positional: the contact number first, then the user's name,
                    ' matched to the report variables in the order GetReportVariables returns
                    ' them.
                    Dim VarValues As New ArrayList
                    VarValues.Add(ContactId)
                    VarValues.Add(gUsuario.Nombre)
                    Dim colVariablesInfo = objReportBAL.GetReportVariables(ReportId)
                    ' LoadReportAnswers receives the form and reports through bIsOK whether the
                    ' answers could be built; when it is False no PDF is produced.
                    Dim htParams As Hashtable = eBook.CLS_Report.LoadReportAnswers(
                        Me, colVariablesInfo, VarValues, bIsOK)

                    If Not bIsOK Then
                        Return ""
                    End If

                    Dim oRptDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument = eBook.CLS_Report.LoadRPT(strReportFileName, htParams)

                    Dim strFileName As String = String.Format("{0}{1}{2}.pdf",
                                                              ReportName,
                                                              ContactId,
                                                              Format(Date.Now, "yyyyMMddHHmmss"))
                    Dim ruta As String = String.Format("{0}\USERS\{1}\CRM\PDF\", Application.StartupPath, gUsuario.Iniciales)
                    Dim rutaCompleta As String = String.Format("{0}{1}", ruta, strFileName)

                    ' CreateDirectory also creates missing parent folders, so the per-user folder
                    ' appears on first use.
                    If Not IO.Directory.Exists(ruta) Then
                        IO.Directory.CreateDirectory(ruta)
                    End If

                    'AsignaciÃ³n de ruta acorde a la variable rutaCompleta, opciones del Path y asignaciÃ³n del formato de exportación.
                    Dim DiskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions
                    DiskOpts.DiskFileName = rutaCompleta

                    Try
                    With oRptDoc
                        .ExportOptions.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                        .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
                        .ExportOptions.ExportFormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
                        ' PortableDocFormat is assigned last, so it is the format in effect when
                        ' Export runs.
                        .ExportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                        .ExportOptions.DestinationOptions = DiskOpts
                        .Export()
                    End With
                    Finally
                        ' The report document is closed and disposed whether or not Export
                        ' succeeds. An export exception still reaches the outer Catch, which
                        ' returns "".
                        If oRptDoc IsNot Nothing Then
                            oRptDoc.Close()
                            oRptDoc.Dispose()
                        End If
                    End Try

                    Return rutaCompleta
                Else
                    MessageBox.Show("No fue posible encontrar la ruta donde se guarda el archivo RPT.")
                End If
            Else
                MessageBox.Show("No encuentro la configuración del reporte para generar el carta convenio.")
            End If

            Return ""
        Catch ex As Exception
            MessageBox.Show(String.Format("GetPDFFileName: {0}", ex.Message))
        End Try
        Return ""
    End Function

#End Region


End Class
