' Code behind a company (client) edit form that validates its input, copies the company record
' into every hotel's own company table, and emails PDF reports to chosen contacts.
' ReplicateCompany reads the current form controls and the contact dataset, looks up any stored
' hotel–company link through GetHotelRelation, and saves a new link after a hotel accepts the
' company for the first time. SendEmailToContacts asks GetRemitentes which contacts to use, builds
' one PDF per contact through GetPDFFileName, and sends it with any stored attachments. The shared
' state is ClientId, which must be positive (the company already saved) for the replication and
' relation records to mean anything, and ContactDataset, whose HeaderTable feeds both the contact
' slots and the mail recipients.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes

Partial Public Class xCRC150510

#Region "           Helpers             "
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, showing one message and focusing
    ''' the offending control. Any exception falls through the Catch without a Return, so the
    ''' function yields the Boolean default False and the save is refused.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        Try

            ' The contact editor must be closed first, because an open edit may not yet be in
            ' ContactDataset, which ReplicateCompany later reads.
            If ContactEditPanelControl.Visible Then

                MessageBox.Show("Finalice de editar el contacto antes de grabar.")

                Return False

            End If

            If String.IsNullOrEmpty(NombreComercialTextEdit.Text.Trim()) Then

                MessageBox.Show("Debe escribir el nombre de la empresa.")

                NombreComercialTextEdit.Focus()

                Return False

            End If

            If TipoComboBoxEdit.SelectedIndex < 0 Then

                TipoComboBoxEdit.Focus()

                MessageBox.Show("Debe indicar si la empresa es nacional o extranjera.")

                Return False

            End If

            ' Only selection index 0 makes the RFC mandatory; any other company type may be saved
            ' with an empty RFC.
            If TipoComboBoxEdit.SelectedIndex = 0 Then

                If String.IsNullOrEmpty(RFCTextEdit.Text) Then

                    MessageBox.Show("Debe especificar el RFC de la empresa.")

                    RFCTextEdit.Focus()

                    Return False

                End If

            End If

            ' The lookups must hold a numeric key, not just display text, so a typed-in value that
            ' does not resolve to an id is rejected.
            If GiroLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(GiroLookUpEdit.EditValue) Then

                MessageBox.Show("Debe seleccionar el giro de la empresa.")

                GiroLookUpEdit.Focus()

                Return False

            End If

            If EjecutivaLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(EjecutivaLookUpEdit.EditValue) Then

                MessageBox.Show("Debe seleccionar la ejecutiva.")

                EjecutivaLookUpEdit.Focus()

                Return False

            End If

            If ConvenioCentroLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(ConvenioCentroLookUpEdit.EditValue) Then

                MessageBox.Show("Debe seleccionar el convenio para centro.")

                ConvenioCentroLookUpEdit.Focus()

                Return False

            End If

            If ConvenioValleLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(ConvenioValleLookUpEdit.EditValue) Then

                MessageBox.Show("Debe seleccionar el convenio para valle.")

                ConvenioValleLookUpEdit.Focus()

                Return False

            End If

            Return True

        Catch ex As Exception

            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' Puts the form into contact-editing mode: the edit panel is shown, and the grid and toolbar
    ''' are locked so the selected contact cannot change mid-edit. DisableContactEditingControl
    ''' reverses exactly these four settings.
    ''' </summary>
    Private Sub EnableContactEditingControl()

        ContactEditPanelControl.Enabled = True

        ContactEditPanelControl.Visible = True

        ContactsGridControl.Enabled = False

        ContactPrincipalControlToolStrip.Enabled = False


    End Sub

    Private Sub DisableContactEditingControl()

        ContactEditPanelControl.Enabled = False

        ContactEditPanelControl.Visible = False

        ContactsGridControl.Enabled = True

        ContactPrincipalControlToolStrip.Enabled = True

    End Sub

    ''' <summary>
    ''' Only the contact name is required. An exception returns the default False, like FormIsValid.
    ''' </summary>
    Private Function ContactConfigurationIsValid() As Boolean

        Try

            If String.IsNullOrEmpty(ContactNameTextEdit.Text.Trim) Then

                MessageBox.Show("Debe especificar el nombre del contacto.")

                ContactNameTextEdit.Focus()

                Return False

            End If

            Return True

        Catch ex As Exception

            MessageBox.Show(String.Format("ContactConfigurationIsValid: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' A ClientId of zero or less means the company has no stored id yet, so options that depend on
    ''' it are blocked with a message.
    ''' </summary>
    Private Function CompanyHasBeenSaved() As Boolean

        If ClientId <= 0 Then

            MessageBox.Show("Para utilizar esta opción debe primero guardar los datos generales de la empresa.")

            Return False

        End If

        Return True

    End Function
#End Region

#Region "           Business Logic          "
    ''' <summary>
    ''' Crea la esructura para la compañía dentro de cada uno de los hoteles.
    ''' </summary>
    Private Function ReplicateCompany() As String

        ' Stays Nothing if an exception escapes before the builder is turned into text, so callers
        ' can see Nothing, an empty string (every hotel accepted the company) or hotel names one
        ' per line.
        Dim errors As String = Nothing

        Try

            Dim filter As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo

            filter.CompanyId = ClientId

            ' All stored links for this company are read once and then matched per hotel in
            ' memory, instead of querying once per hotel.
            Dim relationsCollection As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.FindBy(filter)

            Dim errorsBuilder As StringBuilder = New StringBuilder()

            Dim hotels As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.FindBy(New CoreFoundation.CRM.EntityObjects.CLS_HotelInfo())

            If Not hotels Is Nothing AndAlso hotels.Count > 0 Then

                For Each hotel In hotels

                    SetProgramMessage(String.Format("Replicando compañía en: {0}...", hotel.Name))

                    ' The filter variable is reused here to hold this hotel's link, or Nothing
                    ' when the company has never been replicated to it.
                    filter = GetHotelRelation(relationsCollection, hotel.Id)

                    Dim model As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo

                    With model

                        ' A company code already stored in the link wins over the code typed on
                        ' the form, so each hotel keeps the code it first received.
                        If Not filter Is Nothing AndAlso filter.Id > 0 AndAlso Not String.IsNullOrEmpty(filter.CompanyCode) Then

                            .CveCia = filter.CompanyCode

                        Else
                            .CveCia = ClaveTextEdit.Text

                        End If

                        .NomCia = NombreComercialTextEdit.Text

                        .TypTab = hotel.StatType

                        .Ciudad = CiudadTextEdit.Text

                        .CodPos = CodigoPostalTextEdit.Text

                        .Coloni = ColoniaTextEdit.Text

                        ' A hotel whose trimmed, upper-cased name is CENTRO takes the Centro
                        ' agreement and benefit; every other hotel takes the Valle ones.
                        If hotel.Name.Trim.ToUpper = "CENTRO" Then

                            If ConvenioCentroLookUpEdit.Text <> ConvenioCentroLookUpEdit.Properties.NullText Then
                                ' Only the text before the first hyphen is kept. For example, "12
                                ' - Corporativo" gives "12 " with the trailing space. When the
                                ' lookup shows its NullText, the field is left unset.
                                .CvSeme = Split(ConvenioCentroLookUpEdit.Text, "-")(0)
                            End If

                            If ConvenioCentroLookUpEdit.Text <> ConvenioCentroLookUpEdit.Properties.NullText Then
                                .Otro19 = Split(ConvenioCentroLookUpEdit.Text, "-")(0)
                            End If

                            If BeneficioCentroLookUpEdit.Text <> BeneficioCentroLookUpEdit.Properties.NullText Then
                                .Otro20 = Split(BeneficioCentroLookUpEdit.Text, "-")(0)
                            End If

                        Else

                            If ConvenioValleLookUpEdit.Text <> ConvenioValleLookUpEdit.Properties.NullText Then
                                .CvSeme = Split(ConvenioValleLookUpEdit.Text, "-")(0)
                            End If

                            If ConvenioValleLookUpEdit.Text <> ConvenioValleLookUpEdit.Properties.NullText Then
                                .Otro19 = Split(ConvenioValleLookUpEdit.Text, "-")(0)
                            End If

                            If BeneficioValleLookUpEdit.Text <> BeneficioValleLookUpEdit.Properties.NullText Then
                                .Otro20 = Split(BeneficioValleLookUpEdit.Text, "-")(0)
                            End If

                        End If

                        .Direcc = CalleyNumeroTextEdit.Text

                        .Email = EmailTextEdit.Text

                        ' The state is copied only when the lookup shows a real selection rather
                        ' than its NullText placeholder.
                        If EstadoLookUpEdit.Text <> EstadoLookUpEdit.Properties.NullText Then
                            .Estado = EstadoLookUpEdit.Text
                        End If

                        .Pais = PaisTextEdit.Text

                        .Fax = FaxTextEdit.Text

                        .RazonS = RazonSocialTextEdit.Text

                        .RFC = RFCTextEdit.Text

                        .Telefo = TelefonoTextEdit.Text

                        If TipoComboBoxEdit.SelectedIndex >= 0 Then
                            ' The zero-based combo index is stored one-based, so index 0 is saved
                            ' as 1 and index 1 as 2.
                            .OriEmp = TipoComboBoxEdit.SelectedIndex + 1
                        End If

                        If Not ContactDataset Is Nothing AndAlso ContactDataset.HeaderTable.Rows.Count > 0 Then

                            ' Only current rows are selected, so contacts deleted in the grid but
                            ' not yet saved are not copied.
                            Dim rtable As DataRow() = ContactDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)

                            Dim index As Integer = 0

                            ' The hotel record has only three contact slots. The first three
                            ' current rows fill slots 1 to 3 in table order, and any further
                            ' contacts are not replicated.
                            For Each contact As DataRow In rtable

                                If index = 0 Then

                                    .Conta1 = contact("nombre").ToString.Trim

                                    .PuesC1 = contact("puesto").ToString.Trim

                                    .Email1 = contact("email").ToString.Trim

                                    .TelC1 = contact("telefono").ToString.Trim

                                    .ExtC1 = contact("extension").ToString.Trim

                                ElseIf index = 1 Then

                                    .Conta2 = contact("nombre").ToString.Trim

                                    .PuesC2 = contact("puesto").ToString.Trim

                                    .Email2 = contact("email").ToString.Trim

                                    .TelC2 = contact("telefono").ToString.Trim

                                    .ExtC2 = contact("extension").ToString.Trim

                                ElseIf index = 2 Then

                                    .Conta3 = contact("nombre").ToString.Trim

                                    .PuesC3 = contact("puesto").ToString.Trim

                                    .Email3 = contact("email").ToString.Trim

                                    .TelC3 = contact("telefono").ToString.Trim

                                    .ExtC3 = contact("extension").ToString.Trim

                                End If

                                index += 1

                            Next

                        End If

                    End With

                    Dim oResult As Boolean

                    ' An exception from the replication call is swallowed and leaves oResult
                    ' False, so that hotel is reported as failed instead of aborting the loop.
                    Try

                        oResult = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.ReplicateCompany(hotel, model)

                    Catch ex As Exception

                    End Try

                    If oResult Then

                        ' A link is created only when none existed, using the code actually sent
                        ' to the hotel. Hotels that already had a link are not saved again.
                        If filter Is Nothing AndAlso oResult Then

                            filter = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo()

                            filter.CompanyCode = model.CveCia

                            'assign the id of the company
                            filter.CompanyId = ClientId

                            filter.HotelId = hotel.Id

                            CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.Save(filter)

                        End If

                    Else

                        ' Failed hotels are collected by name, so the caller can list them
                        ' together after the loop.
                        errorsBuilder.AppendLine(String.Format("{0}", hotel.Name))

                    End If

                Next

            End If

            errors = errorsBuilder.ToString()

        Catch ex As Exception

            MessageBox.Show(String.Format("ReplicateCompany: {0}", ex.Message))

        End Try

        Return errors

    End Function

    ''' <summary>
    ''' Linear search for the first link whose HotelId matches. It returns Nothing for a null or
    ''' empty list, or when no link matches, and ReplicateCompany treats that as a first-time
    ''' replication.
    ''' </summary>
    Private Function GetHotelRelation(ByVal Relations As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo), ByVal HotelId As Integer) As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo

        Dim oHotelCompanyInfo As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo = Nothing

        Try

            If Not Relations Is Nothing AndAlso Relations.Count > 0 Then

                For Each item As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo In Relations

                    If item.HotelId = HotelId Then
                        oHotelCompanyInfo = item
                        Exit For
                    End If

                Next

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("GetHotelRelation: {0}", ex.Message))

        End Try

        Return oHotelCompanyInfo

    End Function


    ''' <summary>
    ''' Produces the path of a PDF for one contact, or an empty string on any failure after showing
    ''' a message. The caller treats an empty result as "no file for this contact".
    ''' </summary>
    Private Function GetPDFFileName(
       ByVal ContactId As Integer,
       ByVal ReportId As Integer,
       ByVal ReportName As String
       ) As String


        Dim result As String = ""

        Try

            Dim rBal As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()

            ' Without a stored report definition with a positive Id, there is no RPT file to
            ' locate, so the method stops with a message.
            Dim rInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = rBal.GetReport(ReportId)

            If Not rInfo Is Nothing AndAlso rInfo.Id > 0 Then

                'get the Report file that has to be load
                Dim reportFile As String = rBal.GetRPTFilePath(Application.StartupPath, ReportId)

                If Not String.IsNullOrEmpty(reportFile) Then

                    Dim showError As Boolean = True

                    'get the current arguments, MUST be in the correct order
                    Dim arguments As ArrayList = New ArrayList()

                    arguments.Add(ContactId)
                    arguments.Add(gUsuario.Nombre)

                    Dim variables As List(Of CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) = rBal.GetReportVariables(ReportId)

                    ' Collects the report's parameter answers for the given variables and
                    ' arguments; if showError comes back False, the method returns an empty
                    ' string.
                    Dim params As Hashtable = WinForms.eBook.CLS_Report.LoadReportAnswers(Me, variables, arguments, showError)

                    If Not showError Then
                        Return ""
                    End If

                    Dim oReportLoader As New WinForms.eBook.CLS_Report()

                    'load the report file
                    Dim oReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument = WinForms.eBook.CLS_Report.LoadRPT(reportFile, params)

                    ' The file name joins the report name, the contact id and a second-resolution
                    ' timestamp. For example, report "CARTA", contact 15 at 14:30:05 gives
                    ' something like CARTA1520240101143005.pdf, so repeated runs do not collide.
                    Dim pdfFileName As String = String.Format("{0}{1}{2}.pdf", ReportName, ContactId, Format(Date.Now, "yyyyMMddHHmmss"))

                    ' PDFs go in a per-user folder under the application directory, keyed by the
                    ' user's initials, and the folder is created on first use.
                    Dim baseDirectory As String = String.Format("{0}\USERS\{1}\CRM\PDF\", Application.StartupPath, gUsuario.Iniciales)

                    Dim pdfPath As String = String.Format("{0}{1}", baseDirectory, pdfFileName)

                    If Not IO.Directory.Exists(baseDirectory) Then
                        IO.Directory.CreateDirectory(baseDirectory)
                    End If

                    ' The path returned is the one from ExportReportToPDF, which receives the
                    ' report name, the ordered arguments and the base folder.
                    pdfPath = oReportLoader.ExportReportToPDF(ReportName, arguments, baseDirectory)

                    ' The loaded report document is closed and disposed before returning, so the
                    ' engine's resources are released for each contact.
                    If Not oReportDocument Is Nothing Then
                        oReportDocument.Close()
                        oReportDocument.Dispose()
                    End If

                    Return pdfPath

                Else

                    MessageBox.Show("No fue posible encontrar la ruta donde se guarda el archivo RPT.")

                End If

            Else

                MessageBox.Show("No encuentro la configuración del reporte para generar el carta convenio.")

            End If

            ' Reached only when the report or RPT path was missing, after the message is shown, so
            ' the result is empty.
            result = ""

        Catch ex As Exception

            MessageBox.Show(String.Format("GetPDFFileName: {0}", ex.Message))

        End Try

        Return result

    End Function


    Private Sub GetCompanyStats()

        Try

            ' Nothing happens unless both a stats report and a saved company id are present.
            If Me.StatsReportId > 0 AndAlso Me.ClientId > 0 Then

                Dim reportBal As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL()

                Dim reportInfo As CoreFoundation.eBook.EntityObjects.CLS_ReportInfo = reportBal.GetReport(StatsReportId)

                If Not reportInfo Is Nothing AndAlso reportInfo.Id > 0 Then

                    Dim params As New Hashtable()

                    params.Add("@CLAVE", Me.ClientId)

                End If

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("GetCompanyStats: {0}", ex.Message))

        End Try

    End Sub


    ''' <summary>
    ''' Sends one email per chosen contact with a freshly generated PDF plus shared attachments. All
    ''' three settings must be present, or only a configuration message is shown.
    ''' </summary>
    Private Sub SendEmailToContacts(ByVal EmailName As String, ByVal EmailTemplateId As Integer, ByVal EmailReportId As Integer)

        Try

            If Not String.IsNullOrEmpty(EmailName) AndAlso EmailTemplateId > 0 AndAlso EmailReportId > 0 Then

                Dim contactosTable As DataTable = Me.ContactDataset.HeaderTable

                If Not contactosTable Is Nothing AndAlso contactosTable.Rows.Count > 0 Then

                    ' Rows come back from the user's choice. If the selection dialog is cancelled,
                    ' the table is empty and the method ends silently, without the completion
                    ' message.
                    Dim remitenteTable As DataTable = GetRemitentes(contactosTable)

                    If Not remitenteTable Is Nothing AndAlso remitenteTable.Rows.Count > 0 Then


                        ' Attachments are keyed by the email name. Doubling single quotes keeps
                        ' the name inside the SQL string literal, and only rows with a positive
                        ' num_doc are taken.
                        Dim sSql As String = String.Format("select filefullpath from dbArchivosAdjuntosENC where emailcode = '{0}' and num_doc > 0", EmailName.Replace("'", "''"))

                        Dim adjuntosTable As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sSql, CONFIG.SystemConnectionString)

                        Dim oBll As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_EmailTemplate()

                        ' The template is loaded once and reused for every recipient.
                        Dim emailInfo = oBll.GetEmailTemplate(EmailTemplateId)

                        SetProgramMessage("Enviando correos, espere un momento por favor...")

                        For Each remitente As DataRow In remitenteTable.Rows

                            Dim mail As String = remitente("email").ToString.Trim

                            Dim contactName As String = remitente("nombre").ToString.Trim

                            Dim contactId As Integer = 0

                            ' Only contacts with a positive numeric num_doc, meaning they are
                            ' stored, get mail. Others are skipped without a message.
                            If Not IsDBNull(remitente("num_doc")) AndAlso IsNumeric(remitente("num_doc")) AndAlso CInt(remitente("num_doc")) > 0 Then
                                contactId = CInt(remitente("num_doc"))
                            End If

                            If contactId > 0 Then

                                ' An invalid address stops the whole send at this contact.
                                ' Contacts earlier in the list have already been mailed, and later
                                ' ones are not attempted.
                                If Not String.IsNullOrEmpty(mail) AndAlso PROCNASA.BusinessLayer.CLS_Email.IsValidEmailAddress(mail) Then

                                    Dim ReceiverAddressList As New List(Of String)


                                    ReceiverAddressList.Add(mail)


                                    Dim attachments As New List(Of String)()

                                    SetProgramMessage("Generando archivo PDF...")

                                    ' The PDF is generated per contact, since the report takes the
                                    ' contact id as its first argument.
                                    Dim pdfReport As String = GetPDFFileName(contactId, EmailReportId, EmailName)

                                    If Not String.IsNullOrEmpty(pdfReport) Then

                                        SetProgramMessage(String.Format("Enviando correo a [{0}]...", contactName))

                                        attachments.Add(pdfReport)

                                        'append the email attachments
                                        If Not adjuntosTable Is Nothing AndAlso adjuntosTable.Rows.Count > 0 Then

                                            For Each adjunto As DataRow In adjuntosTable.Rows

                                                ' Stored attachment paths are added only if the file
                                                ' exists now, so missing files are dropped rather
                                                ' than failing the send.
                                                If Not String.IsNullOrEmpty(adjunto("filefullpath").ToString.Trim()) AndAlso IO.File.Exists(adjunto("filefullpath").ToString.Trim()) Then

                                                    attachments.Add(adjunto("filefullpath").ToString.Trim())

                                                End If

                                            Next

                                        End If


                                        Dim mailBody As String = emailInfo.Body

                                        mailBody = Replace(mailBody, "{UserName}", gUsuario.Nombre)

                                        ' The sender's phone comes from the password book row
                                        ' whose INICPW matches the user's initials. The quotes are
                                        ' doubled so the initials stay inside the filter literal.
                                        ' If no row matches, {UserPhone} stays in the body.
                                        Dim bookDtst As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable().BookName, String.Format("INICPW = '{0}'", Replace(gUsuario.Iniciales, "'", "''")))

                                        If Not bookDtst.HeaderTable Is Nothing AndAlso bookDtst.HeaderTable.Rows.Count > 0 Then
                                            mailBody = Replace(mailBody, "{UserPhone}", bookDtst.HeaderTable.Rows(0)("telefono").ToString.Trim())
                                        End If

                                        ' The current user's address is both the login and the
                                        ' From address; server, port, password and SSL come from
                                        ' the general configuration.
                                        PROCNASA.BusinessLayer.CLS_Email.SendEmailMessage(
                                                WelraviaGeneralConfig.SmtpServer,
                                                WelraviaGeneralConfig.SmtpPort,
                                                gUsuario.Correo,
                                                WelraviaGeneralConfig.SmtpPass,
                                                gUsuario.Correo,
                                                emailInfo.DisplayName,
                                                ReceiverAddressList,
                                                emailInfo.Subject,
                                                mailBody,
                                                False,
                                                True,
                                                attachments,
                                                WelraviaGeneralConfig.SmtpSSL)

                                        'try to delete the temp file
                                        Try

                                            If IO.File.Exists(pdfReport) Then
                                                IO.File.Delete(pdfReport)
                                            End If

                                        Catch ex As Exception

                                        End Try

                                    Else

                                        MessageBox.Show(String.Format("No es posible generar el archivo pdf para el contacto [{0}]", contactName))

                                    End If

                                Else

                                    MessageBox.Show(String.Format("El correo del contacto: [{0}] no es un correo válido, favor de verificar.", contactName), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                                    Return

                                End If

                            End If


                        Next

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
    ''' Returns a table with the contacts' schema holding the rows to mail. It returns Nothing for a
    ''' null input, and also if an exception occurs, since that path has no Return.
    ''' </summary>
    Private Function GetRemitentes(ByVal dtContacts As DataTable) As DataTable

        Try

            If Not dtContacts Is Nothing Then

                ' Clone copies only the columns, so rows are added explicitly below.
                Dim rDtable As DataTable = dtContacts.Clone()

                ' With more than one contact the user chooses from a checklist. With exactly one,
                ' that row is taken directly without the num_doc check, which SendEmailToContacts
                ' applies later.
                If dtContacts.Rows.Count > 1 Then

                    Using frm As New EA300030

                        With frm

                            .lblTitle.Text = "CONTACTOS DISPONIBLES"

                            Dim rowIndexes As New List(Of Integer)()

                            For Each contacto As DataRow In dtContacts.Rows

                                ' Deleted rows and contacts without a positive numeric num_doc are
                                ' not offered.
                                If contacto.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(contacto("num_doc")) AndAlso IsNumeric(contacto("num_doc")) AndAlso CInt(contacto("num_doc")) > 0 Then
                                    .clbOptions.Items.Add(String.Format("{0} - {1}", contacto("nombre").ToString.Trim(), contacto("puesto").ToString.Trim()))
                                    ' Maps each checklist position to its table row. For example,
                                    ' if row 0 has num_doc 0 and rows 1 and 2 are stored, the list
                                    ' shows two items with rowIndexes [1, 2], so checking the
                                    ' second item imports row 2.
                                    rowIndexes.Add(dtContacts.Rows.IndexOf(contacto))
                                End If

                            Next

                            If .ShowDialog() = DialogResult.OK Then

                                For Each index As Integer In .clbOptions.CheckedIndices

                                    rDtable.ImportRow(dtContacts.Rows(rowIndexes(index)))

                                Next

                            End If

                        End With

                    End Using

                Else

                    rDtable.ImportRow(dtContacts.Rows(0))

                End If

                Return rDtable

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("GetRemitentes: {0}", ex.Message))

        End Try

    End Function

#End Region

End Class
