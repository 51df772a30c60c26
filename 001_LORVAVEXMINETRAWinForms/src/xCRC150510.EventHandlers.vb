' Event handlers for a form that edits one client company together with its contacts. On first
' activation it locks fields for some user levels, reads report and email-template ids from the
' general configuration book and binds the controls. Saving gives a new client its next code,
' saves the client document, stamps new contact rows with the resulting id, saves the contacts and
' can replicate the company. A contact toolbar edits grid rows through detail controls, and ribbon
' buttons open follow-up and appointment dialogs or email documents to contacts. Most handlers
' share bEnableEvents as a re-entry guard, and ClientId of zero means the company has not been
' saved yet.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer

Partial Public Class xCRC150510

#Region " Local Variables "

#End Region

#Region " Class Events "

    ''' <summary>
    ''' Runs its body once, on the first activation only, because bStart is cleared before anything
    ''' else. The finally block always clears the status message, restores the cursor and re-enables
    ''' events, even if loading fails part way.
    ''' </summary>
    Private Sub SAFIClientEditForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    FormNameBarStaticItem.Caption = MyBase.Name

                    If Not gUsuario Is Nothing Then
                        ' Any logged-in user whose level is not 1 gets a read-only trade name and
                        ' read-only editors in the coordinator group; with no user loaded, nothing
                        ' is locked.
                        If CType(gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                            NombreComercialTextEdit.Properties.ReadOnly = True
                            For Each RowControlHost As LayoutControlItem In CoordinadoraLayoutControlGroup.Items
                                ' The comparison is by exact runtime type, so an editor whose
                                ' class only derives from one of these three is not locked.
                                If GetType(LookUpEdit).Equals(RowControlHost.Control.GetType) OrElse GetType(TextEdit).Equals(RowControlHost.Control.GetType) OrElse GetType(ComboBoxEdit).Equals(RowControlHost.Control.GetType) Then
                                    ' Late binding through CObj lets one statement reach
                                    ' Properties.ReadOnly on all three editor types.
                                    CObj(RowControlHost.Control).Properties.ReadOnly = True
                                End If
                            Next
                        End If
                    End If

                    Dim eBook As New CLS_Book
                    ' The general configuration book supplies the report and template ids that the
                    ' email ribbon actions use later.
                    RPGeneralConfig = New CLS_BookDataset(eBook.GetId("ConfiguracionGeneral"))


                    ' Only the first header row is read. Each id is assigned only when its column
                    ' is not DBNull, so a null column leaves the field at whatever value it
                    ' already had.
                    If Not RPGeneralConfig Is Nothing AndAlso Not RPGeneralConfig.HeaderTable Is Nothing AndAlso RPGeneralConfig.HeaderTable.Rows.Count > 0 Then
                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("rateletterrepor")) Then
                            RateLetterReport = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("RateLetterRepor"), Integer)
                        End If
                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplaterl")) Then
                            RateLetterEmailTemplate = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplaterl"), Integer)
                        End If

                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("reportetabest")) Then
                            StatsReportId = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("Reportetabest"), Integer)
                        End If

                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("agreementreport")) Then
                            AgreementReport = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("agreementreport"), Integer)
                        End If
                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplateag")) Then
                            AgreementEmailTemplate = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplateag"), Integer)
                        End If


                        If Not IsDBNull(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplatecr")) Then
                            CveReservasEmailTemplate = CType(RPGeneralConfig.HeaderTable.Rows(0).Item("emailtemplatecr"), Integer)
                        End If

                    End If
                    Dim con As New CLS_ClientConfiguration
                    WelraviaGeneralConfig = con.GetConfig(gUsuario.Login)

                    ' Controls are bound after the book configuration is loaded. GeneralConfig is
                    ' loaded afterwards and is read later by the save handler to decide about
                    ' replication.
                    BindControls()
                    GeneralConfig = CLS_GeneralConfigBAL.GetEntityObject()

                Catch ex As Exception
                    MessageBox.Show($"SAFIClientEditForm_Activated: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving follows this order: validate, assign a code if the client is new, save the client
    ''' document, read back its id, advance the stored next code, link and save contacts, then
    ''' optionally replicate.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' con is filled only for a new client and is used again after the save to store
                ' the advanced code.
                Dim con As CLS_GeneralConfigInfo = Nothing

                If FormIsValid() Then
                    ' A ClientId of 0 marks a client that has never been saved, so it needs a code
                    ' from the configuration before it is saved.
                    Dim bIsNew As Boolean = ClientId = 0
                    If bIsNew Then
                        con = CLS_GeneralConfigBAL.GetEntityObject()
                        Dim sCode As String = con.ClientNextCode
                        If Not String.IsNullOrEmpty(sCode) Then
                            ClaveTextEdit.Text = sCode
                        Else
                            MessageBox.Show("No pude obtener la clave de la empresa, favor de consultar con su administrador.")
                            ' Without a next code nothing is saved. The finally block still
                            ' restores the cursor and events.
                            Exit Sub
                        End If
                    End If

                    SetProgramMessage("Guardando los cambios, espere un momento por favor...")

                    ' Pending edits in the bound controls are pushed into the document before
                    ' Save, so the last value typed is included.
                    EndControlEdit()
                    ClientDocument.Save()

                    ' The id is read back from the saved header row. A new client only gets an id
                    ' at this point, and the contact rows below depend on it.
                    If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("num_doc")) Then
                        ClientId = CType(ClientDocument.dtEnc.Rows(0).Item("num_doc"), Integer)
                    End If

                    ' If no positive id came back, no contacts are saved and no message is shown.
                    If ClientId > 0 Then

                        If bIsNew Then
                            ' The code just used, taken from ClaveTextEdit, is advanced with
                            ' GetNextCode36 and saved, so the next new client gets the following
                            ' code. Existing clients never change the stored counter.
                            con.ClientNextCode = CLS_AlphaNumericCodes.GetNextCode36(ClaveTextEdit.Text)
                            CLS_GeneralConfigBAL.Save(con)
                        End If

                        ' Se hacen las consideraciones para guardar los cambios que el usuario realizó sobre los contactos
                        For Each sNewRow As DataRow In ContactDataset.HeaderTable.Select("", "", DataViewRowState.Added)
                            ' Only rows in the Added state get the company id. Rows that were
                            ' already saved keep the link they have.
                            sNewRow.Item("empresa") = ClientId
                        Next

                        ContactDataset.Update()
                        Dim strErrorReplica = ""
                        ' Replication runs only when the general configuration allows it. An empty
                        ' result string means every target succeeded.
                        If GeneralConfig.AllowFrontReplication Then
                            SetProgramMessage("Replicando a hoteles...")
                            strErrorReplica = ReplicateCompany()
                        End If
                        If String.IsNullOrEmpty(strErrorReplica) Then
                            MessageBox.Show("Datos actualizados correctamente.", "Información", MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                            DialogResult = DialogResult.OK
                            Close()
                        Else
                            ' The data is already stored at this point, so the dialog result is
                            ' still OK. Unlike the success branch, no explicit Close follows, so
                            ' the user sees which hotels failed.
                            MessageBox.Show(
                                $"Los datos fueron almacenados en el sistema, sin embargo, no fue posible replicar esa información en los siguientes hoteles: {vbCrLf}{vbCrLf}{strErrorReplica}{vbCrLf}Verifique la conectividad con los hoteles.")
                            DialogResult = DialogResult.OK
                        End If

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"SaveBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CodigoPostalTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) _
            Handles CtosNochealMesTextEdit.KeyPress, PersonasTextEdit.KeyPress, NoFolletosTextEdit.KeyPress,
        NochesEstanciaTextEdit.KeyPress, VecesalAnioTextEdit.KeyPress, VecesalMesTextEdit.KeyPress,
        CodigoPostalTextEdit.KeyPress, CodigoPostalFiscalTextEdit.KeyPress
        ' This handler is shared by every field that must be numeric. Any typed character that is
        ' not a digit or Backspace is dropped.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub EmailTextEdit_Validating(sender As Object, e As CancelEventArgs) _
            Handles EmailTextEdit.Validating, ContactEmailTextEdit.Validating
        ' sender is late-bound, so one handler serves both email editors. Setting Cancel keeps
        ' focus in the editor until the address is valid.
        If Not CLS_Email.IsValidEmailAddress(sender.Text.Trim()) Then
            MessageBox.Show("Debe elegir un correo electrónico válido.")
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The format check and the duplicate search are separate steps. An RFC that fails the format
    ''' still goes on to the duplicate lookup below.
    ''' </summary>
    Private Sub RFCTextEdit_Validating(sender As Object, e As CancelEventArgs) Handles RFCTextEdit.Validating
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Not CLS_RegEx.IsRFCValid(RFCTextEdit.Text.Trim) Then
                    MessageBox.Show("Debe seleccionar un RFC Válido. Ejemplo: AAA010101AAA")
                    e.Cancel = True
                End If

                ' Duplicates are searched only for a client that is not yet saved and only when an
                ' RFC was typed. The search uses a pattern object with only the RFC set.
                If ClientId <= 0 AndAlso Not String.IsNullOrEmpty(RFCTextEdit.Text) Then
                    Dim clientPattern As New CLS_ClientInfo
                    clientPattern.RFC = RFCTextEdit.Text
                    Dim clientBusObj As New Client
                    Dim duplicates As List(Of CLS_ClientInfo) = clientBusObj.FindBy(clientPattern)
                    If duplicates IsNot Nothing AndAlso duplicates.Count > 0 Then
                        Using ddDuplicateRFC As New xCRC180010
                            ddDuplicateRFC.DuplicateClientsGridControl.DataSource = duplicates
                            ' If the user picks an existing client in the duplicates dialog, the
                            ' form switches to that client's id. ClientId is then above zero, so
                            ' later validations skip this search.
                            If ddDuplicateRFC.ShowDialog = DialogResult.OK AndAlso ddDuplicateRFC.ClientId > 0 Then
                                ClientId = ddDuplicateRFC.ClientId
                                ' The document number is set to the chosen client, so the next
                                ' save writes to that client and does not create a new one.
                                ClientDocument.SetNumDocto(ClientId)
                            End If
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"RFCTextEdit_Validating: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CallHistoryBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles CallHistoryBarButtonItem.ItemClick

        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                ' The history dialog opens only after CompanyHasBeenSaved approves, because the
                ' filter needs a real ClientId. For ClientId 42, for example, the filter is
                ' idhelp1 = 42.
                If CompanyHasBeenSaved() Then
                    Using ddFollowUpsHistory As New xSCC100011
                        With ddFollowUpsHistory
                            .DesiredFilter = $"idhelp1 = {ClientId}"
                            .GridTitle = $"Historial de seguimientos realizados a {NombreComercialTextEdit.Text}"
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show($"CallHistoryBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Tabla de contactos"

    ''' <summary>
    ''' Adds an empty row straight to the bound DataTable and focuses it. bContactNewRow records
    ''' that this row is new, so Cancel can remove it again.
    ''' </summary>
    Private Sub tsbAddContact_Click(sender As Object, e As EventArgs) Handles tsbAddContact.Click
        Try
            If ContactsGridControl.DataSource IsNot Nothing Then
                ' DirectCast requires the grid source to be a DataTable. Any other source type
                ' throws, and the catch block reports it.
                Dim contactsTable = DirectCast(ContactsGridControl.DataSource, DataTable)
                contactsTable.Rows.Add(contactsTable.NewRow)
                ContactsGridView.MoveLast()
                bContactNewRow = True
                EnableContactEditingControl()
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbAddContact_Click: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Reverts each detail editor's binding to its stored value. Only a row created by Add is
    ''' deleted, and only if it is the focused row at that moment.
    ''' </summary>
    Private Sub tsbCancelContact_Click(sender As Object, e As EventArgs) Handles tsbCancelContact.Click
        Try
            CancelControlCurrentEdit(ContactNameTextEdit, "Text")
            CancelControlCurrentEdit(ContactPositionTextEdit, "Text")
            CancelControlCurrentEdit(ContactEmailTextEdit, "Text")
            CancelControlCurrentEdit(ContactPhoneTextEdit, "Text")
            CancelControlCurrentEdit(ContactExtensionTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
            CancelControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")
            If bContactNewRow AndAlso ContactsGridView.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                ContactsGridView.DeleteRow(ContactsGridView.FocusedRowHandle)
            End If
            bContactNewRow = False
            DisableContactEditingControl()
        Catch ex As Exception
            MessageBox.Show($"ServiceIsProcesed: {ex.Message}")
        End Try
    End Sub

    Private Sub tsbAcceptContact_Click(sender As Object, e As EventArgs) Handles tsbAcceptContact.Click
        Try
            ' If the contact data is invalid, nothing is committed and the editing controls stay
            ' enabled, so the user can correct it.
            If ContactsGridControl.DataSource IsNot Nothing AndAlso ContactConfigurationIsValid() Then
                ' Each binding is committed one by one, checkbox included, so the typed values
                ' reach the focused grid row.
                EndControlCurrentEdit(ContactNameTextEdit, "Text")
                EndControlCurrentEdit(ContactPositionTextEdit, "Text")
                EndControlCurrentEdit(ContactEmailTextEdit, "Text")
                EndControlCurrentEdit(ContactPhoneTextEdit, "Text")
                EndControlCurrentEdit(ContactExtensionTextEdit, "Text")
                EndControlCurrentEdit(ContactFaxTextEdit, "Text")
                EndControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
                EndControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")
                ' Clearing the flag turns the row into an ordinary row, so a later Cancel no
                ' longer deletes it.
                bContactNewRow = False
                DisableContactEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbAcceptContact_Click: {ex.Message}")
        End Try
    End Sub

    Private Sub tsbEditContact_Click(sender As Object, e As EventArgs) Handles tsbEditContact.Click
        Try
            ' Editing is enabled only when there is a focused row to edit.
            If ContactsGridControl.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                EnableContactEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbEditContact_Click: {ex.Message}")
        End Try
    End Sub

    Private Sub tsbDeleteContact_Click(sender As Object, e As EventArgs) Handles tsbDeleteContact.Click
        Try
            If ContactsGridView.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The focused row is removed from the grid's source table. It is written to
                    ' the database only by a later save of the contacts.
                    ContactsGridView.DeleteRow(ContactsGridView.FocusedRowHandle)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"tsbDeleteContact_Click: {ex.Message}")
        End Try
    End Sub

#End Region

#Region " Ribbon "

    Private Sub RegFollowUpBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles RegFollowUpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' The follow-up dialog receives the user, the client id and the trade name, and it
                ' opens only for a company that has passed the saved check.
                If CompanyHasBeenSaved() Then
                    ' Despliego la pantalla de registro de seguimiento para el cliente actual
                    Using ddRegisterFollowUps As New xSCC150011
                        With ddRegisterFollowUps
                            .UserId = gUsuario.ID
                            .HelpId1 = ClientId
                            .Help1Answer = NombreComercialTextEdit.Text
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show($"RegFollowUpBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub AppointmentBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles AppointmentBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() Then
                    Dim objConfigSchedule As New CLS_ScheduleConfigBAL
                    '// Se obtiene la configuración de la agenda de reservaciones.
                    Dim ReservationScheduleConfig As CLS_ScheduleConfigInfo =
                            objConfigSchedule.GetScheduleConfig("AgendaCRM")

                    ' A missing schedule configuration is raised as an exception, so the catch
                    ' block below shows its text to the user.
                    If ReservationScheduleConfig Is Nothing Then Throw New _
                            Exception("No ha configurado la agenda del " +
                                             "CRM [AgendaCRM]. Ejecute la verificacion " +
                                             "de tablas de minetra.")

                    Using ddScheduleAppointment As New xSCC140011
                        With ddScheduleAppointment
                            .InitialScheduleConfiguration = ReservationScheduleConfig
                            .UserId = gUsuario.ID
                            ' Here Help1Answer receives the client id, while the follow-up dialog
                            ' receives the trade name in the same property.
                            .Help1Answer = ClientId
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show($"AppointmentBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub TipoComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) _
            Handles TipoComboBoxEdit.SelectedIndexChanged
        ' The first type entry shows the RFC caption in bold red and any other entry shows it in
        ' regular black. A new Font is built from the current one on each change.
        If TipoComboBoxEdit.SelectedIndex = 0 Then
            RFCLayoutControlItem.AppearanceItemCaption.Font =
                    New Font(RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Bold)
            RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        Else
            RFCLayoutControlItem.AppearanceItemCaption.Font =
                    New Font(RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Regular)
            RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        End If
    End Sub

    Private Sub SendRateLetterBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles SendRateLetterBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If CompanyHasBeenSaved() Then
                    ' The report and template ids come from the configuration read on first
                    ' activation. The follow-up is registered and SendMailBool is set only if
                    ' sending does not throw.
                    SendEmailToContacts("CARTACONVENIO", RateLetterEmailTemplate, RateLetterReport)
                    RegistraSeguimiento("Envío de Carta Tarifa")
                    SendMailBool = True
                Else
                    MessageBox.Show("Debe guardar los datos de la empresa para poder utilizar esta opción.")
                End If
            Catch ex As Exception
                MessageBox.Show($"SendRateLetterBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub SendAgreementBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles SendAgreementBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() Then
                    ' This handler works like the rate-letter action, with the CONVENIO key and
                    ' the agreement template and report ids, and it registers its own follow-up
                    ' text.
                    SendEmailToContacts("CONVENIO", AgreementEmailTemplate, AgreementReport)
                    RegistraSeguimiento("Envío de Carta Convenio")
                    SendMailBool = True
                Else
                    MessageBox.Show("Debe guardar los datos de la empresa para poder utilizar esta opción.")
                End If
            Catch ex As Exception
                MessageBox.Show($"SendAgreementBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

End Class
