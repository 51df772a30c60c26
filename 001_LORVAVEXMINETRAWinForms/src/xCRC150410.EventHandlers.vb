' Event handlers for a client editing form cover five jobs: saving the client, checking fields,
' editing contacts in a grid, opening scheduling forms for the stored client, and filtering states
' by country. Most handlers share the bEnableEvents flag: each runs only while it is set and
' clears it until its Finally block, so events raised by its own changes do no work. ClientId is
' the shared state: zero or less means a record not yet stored, and the save, the RFC duplicate
' check and the scheduling buttons all read or change it. Saving goes in a fixed order: generate a
' unique code, save the client document to get its id, stamp that id on new contacts, then save
' contacts, additional books and, when configured, replicas.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Imports LORVAVEX.EVRERA.DataLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Core
Imports LORVAVEX.EVRERA.WinForms

Partial Public Class xCRC150410 : Inherits MinetraGeneralXtraForm

    ''' <summary>
    ''' Saves only when FormIsValid passes; an invalid form leaves everything unchanged, and the
    ''' Finally block still restores the cursor, message and event flag.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarLargeButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                Dim ConfigInfo As CLS_GeneralConfigInfo = Nothing

                If FormIsValid() = True Then

                    ' Read before the save, because the save below replaces ClientId with the
                    ' stored document number, and later steps still need to know whether this was
                    ' an insert.
                    Dim bNewEntry As Boolean = Me.ClientId = 0

                    'Obtención del Objeto de la Configuración General 
                    ConfigInfo = CLS_GeneralConfigBAL.GetEntityObject()
                    ' Only new clients get a generated code; existing clients keep their Clave and
                    ' skip the uniqueness loop, which sits inside this If.
                    If bNewEntry = True Then
                        Dim sNewCode As String = ConfigInfo.ClientNextCode
                        If Not String.IsNullOrEmpty(sNewCode) Then
                            Me.ClaveTextEdit.Text = sNewCode
                        Else
                            ' Used when the configuration has no next code stored.
                            Me.ClaveTextEdit.Text = "0001" 'Valor Default
                        End If

' Looks up clients with the same Clave and, while any exist, replaces the code with
' CLS_AlphaNumericCodes.GetNextCode36 of it and checks again. For example, if "0001" is taken, its
' successor is tried next, and so on until FindBy returns Nothing or an empty list.
IterateCode:
                    'Validar la no existencia del código 
                    Dim ClientDAL As New CLS_ClientDAL
                    Dim ClientInfo As New CLS_ClientInfo
                    ClientInfo.Clave = Me.ClaveTextEdit.Text
                    Dim ClientList As List(Of CLS_ClientInfo) = ClientDAL.FindBy(ClientInfo)
                    If ClientList IsNot Nothing AndAlso ClientList.Count > 0 Then
                        Me.ClaveTextEdit.Text = CLS_AlphaNumericCodes.GetNextCode36(Me.ClaveTextEdit.Text)
                        GoTo IterateCode
                    End If
                    End If

                    Me.SetProgramMessage("Guardando los cambios, espere un momento por favor...")

                    Me.EndControlEdit() '*OBLIGATORIO: CAMBIA LOS CONTROLES EDITABLES -> READONLY

                    'CLIENTES
                    Me.ClientDocument.Save()
                    ' Reads the stored number from the first header row after Save; if it is
                    ' DBNull, ClientId keeps its old value, so a new client stays at 0 and every
                    ' step under the next If is skipped without a message.
                    If Not IsDBNull(Me.ClientDocument.dtEnc.Rows(0).Item("num_doc")) Then
                        Me.ClientId = CInt(Me.ClientDocument.dtEnc.Rows(0).Item("num_doc"))
                    End If

                    'Anexar campo ID para contacto
                    If Me.ClientId > 0 Then
                        If bNewEntry = True Then
                            ' The next code is derived from the code actually assigned after the
                            ' loop, not from the configured one. Codes the loop skipped over are
                            ' therefore not offered again.
                            ConfigInfo.ClientNextCode = CLS_AlphaNumericCodes.GetNextCode36(Me.ClaveTextEdit.Text)
                            CLS_GeneralConfigBAL.Save(ConfigInfo)
                        End If


                        'Anexar el ClientId a los contactos desde aquí
                        Dim dr() As DataRow = Me.ContactDataset.HeaderTable.Select("", "", DataViewRowState.Added)
                        If dr IsNot Nothing AndAlso dr.Length > 0 Then
                            For Each drContact As DataRow In dr
                                drContact.Item("ClientId") = Me.ClientId
                            Next
                        End If

                        'Guardar Contactos
                        ContactDataset.Update()

                        'Guardar Claves adicionales
                        SaveAdditionalBooks()

                        ' Stays empty when replication is turned off, so the success branch below
                        ' is taken.
                        Dim sReplicaErrors As String = ""

                        'Empresa Front
                        If ConfigInfo.AllowFrontReplication Then
                            SetProgramMessage("Replicando a hoteles...")
                            sReplicaErrors = ReplicateCompany()
                        End If

                        ' Both branches set DialogResult to OK because the local data is already
                        ' stored. On a form shown with ShowDialog, setting DialogResult also ends
                        ' the dialog. The error text lists whatever ReplicateCompany returned.
                        If String.IsNullOrEmpty(sReplicaErrors) Then
                            MessageBox.Show("Datos actualizados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Me.DialogResult = DialogResult.OK
                            Me.Close()
                        Else
                            MessageBox.Show(String.Format("Los datos fueron almacenados en el sistema, sin embargo, no fue posible replicar esa información en los siguientes hoteles: {0}{0}{1}{0}Verifique la conectividad con los hoteles.", vbCrLf, sReplicaErrors))
                            Me.DialogResult = DialogResult.OK
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Steps finished before an exception are not undone. For example, the client may
                ' already be saved while contacts or books are not.
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CodigoPostalTextEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodigoPostalFiscalTextEdit.KeyPress
        ' Every non-digit key except control keys is swallowed. Text pasted in does not pass
        ' through KeyPress.
        If Char.IsDigit(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Serves both email editors, so it reads Text from sender late-bound rather than naming one
    ''' control. Setting Cancel keeps focus in the editor until the address passes. Whether a blank
    ''' address passes depends on CLS_Email.IsValidEmailAddress, since blank text is not checked
    ''' separately here.
    ''' </summary>
    Private Sub EmailTextEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EmailTextEdit.Validating, ContactEmailTextEdit.Validating
        If CLS_Email.IsValidEmailAddress(CStr(sender.Text.Trim)) = False Then
            MessageBox.Show("Debe elegir un correo electrónico válido.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Format validation and the duplicate search are independent: an invalid RFC shows its message
    ''' and cancels, yet the search below still runs. The format check uses the trimmed text, while
    ''' the search uses the text as typed.
    ''' </summary>
    Private Sub RFCTextEdit_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RFCTextEdit.Validating
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CLS_RegEx.IsRFCValid(Me.RFCTextEdit.Text.Trim()) = False Then
                    MessageBox.Show("Debe seleccionar un RFC Válido. Ejemplo: ABC0101015A1")
                    e.Cancel = True
                End If

                ' Duplicates are only looked up for a client not yet stored; editing an existing
                ' client never opens the duplicate list.
                If Me.ClientId <= 0 Then
                    'Nuevo registro
                    Dim Info As New CLS_ClientInfo
                    Info.RFC = Me.RFCTextEdit.Text
                    Dim bl As New Client
                    Dim dupContent As List(Of CLS_ClientInfo) = bl.FindBy(Info)
                    If dupContent IsNot Nothing AndAlso dupContent.Count > 0 Then
                        ' The matching clients are shown in the grid of xCRC180010 so the user can
                        ' pick one instead of creating a duplicate.
                        Using xform As New xCRC180010
                            xform.DuplicateClientsGridControl.DataSource = dupContent
                            ' The form switches only on OK with a positive ClientId. Otherwise it
                            ' stays a new entry, and the save will still insert a client with the
                            ' repeated RFC.
                            If xform.ShowDialog() = DialogResult.OK Then
                                If xform.ClientId > 0 Then
                                    Me.ClientId = xform.ClientId
                                    ' Keeps the document number in step with ClientId. Since
                                    ' ClientId is now nonzero, a later save treats the record as
                                    ' existing and generates no new code.
                                    Me.ClientDocument.SetNumDocto(Me.ClientId)
                                End If
                            End If
                        End Using
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("RFCTextEdit_Validating: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens only when CompanyHasBeenSaved allows it. The list is filtered by formatting the
    ''' integer ClientId into "idhelp1 = n", and the client's trade name appears in the title.
    ''' </summary>
    Private Sub CallHistoryBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CallHistoryBarLargeButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() = True Then
                    Using xform As New WinForms.Schedule.Forms.xSCC100011
                        With xform
                            .DesiredFilter = String.Format("idhelp1 = {0}", Me.ClientId)
                            .GridTitle = String.Format("Historial de seguimientos realizados a {0}", Me.NombreComercialTextEdit.Text)
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CallHistoryBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region "Control de Contactos"

    ''' <summary>
    ''' Assumes the grid is bound to a DataTable; CType fails for any other source. The blank row is
    ''' added, focused with MoveLast, and flagged in bContactNewRow so that Cancel knows to remove
    ''' it.
    ''' </summary>
    Private Sub tsbAddContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddContact.Click
        Try
            If Me.ContactsGridControl.DataSource IsNot Nothing Then
                Dim dt As DataTable = CType(Me.ContactsGridControl.DataSource, DataTable)
                dt.Rows.Add(dt.NewRow)
                Me.ContactsGridView.MoveLast()
                Me.bContactNewRow = True
                Me.EnableContactEditingControl()
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAddContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Reverts each editor to the value in its bound row before any row is removed.
    ''' </summary>
    Private Sub tsbCancelContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelContact.Click
        Try
            Me.CancelControlCurrentEdit(Me.ContactNameTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactPositionTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactEmailTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactPhoneTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactExtensionTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactFaxTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ContactFaxExtensionTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.IsWhoDecidesCheckEdit, "Checked")

            ' Removes only the row Add created, and relies on focus still being on it. After a
            ' plain Edit the flag is False, so Cancel only reverts the values.
            If Me.bContactNewRow = True Then
                If Me.ContactsGridView.DataSource IsNot Nothing AndAlso Me.ContactsGridView.DataRowCount > 0 Then
                    Me.ContactsGridView.DeleteRow(Me.ContactsGridView.FocusedRowHandle)
                End If
            End If
            ' Cleared in every case so that a later Cancel cannot delete an existing contact.
            Me.bContactNewRow = False
            Me.DisableContactEditingControl()
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbCancelContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Commits editor values to the bound row only when ContactConfigurationIsValid passes.
    ''' Otherwise editing stays open and bContactNewRow is untouched, so Cancel can still discard a
    ''' new row.
    ''' </summary>
    Private Sub tsbAcceptContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAcceptContact.Click
        Try
            If Me.ContactsGridControl.DataSource IsNot Nothing Then
                If Me.ContactConfigurationIsValid() Then
                    Me.EndControlCurrentEdit(Me.ContactNameTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactPositionTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactEmailTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactPhoneTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactExtensionTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactFaxTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.ContactFaxExtensionTextEdit, "Text")
                    Me.EndControlCurrentEdit(Me.IsWhoDecidesCheckEdit, "Checked")
                    Me.bContactNewRow = False
                    Me.DisableContactEditingControl()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAcceptContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a grid row also opens editing, but only when the grid has rows.
    ''' </summary>
    Private Sub tsbEditContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditContact.Click, ContactsGridView.DoubleClick
        Try
            If Me.ContactsGridControl.DataSource IsNot Nothing AndAlso Me.ContactsGridView.DataRowCount > 0 Then
                Me.EnableContactEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbEditContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused row only after a Yes on the confirmation.
    ''' </summary>
    Private Sub tsbDeleteContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteContact.Click
        Try
            If Me.ContactsGridView.DataSource IsNot Nothing AndAlso Me.ContactsGridView.DataRowCount > 0 Then
                If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.ContactsGridView.DeleteRow(Me.ContactsGridView.FocusedRowHandle)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbDeleteContact_Click: {0}", ex.Message))
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Opens only for a stored client. The form receives the current user id, ClientId as HelpId1,
    ''' and the trade name as Help1Answer.
    ''' </summary>
    Private Sub RegFollowUpBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegFollowUpBarLargeButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() = True Then
                    Using xform As New WinForms.Schedule.Forms.xSCC150011
                        With xform
                            .UserId = PROCNASA.GLOBAL.gUsuario.ID
                            .HelpId1 = Me.ClientId
                            .Help1Answer = Me.NombreComercialTextEdit.Text
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("RegFollowUpBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Requires the "AgendaCRM" schedule configuration. When it is missing, the thrown exception is
    ''' caught below and shown as a message, so no form opens.
    ''' </summary>
    Private Sub AppointmentBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AppointmentBarLargeButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() = True Then
                    Dim cfgbal As New CLS_ScheduleConfigBAL
                    Dim cfgInfo As CLS_ScheduleConfigInfo = cfgbal.GetScheduleConfig("AgendaCRM")
                    If cfgInfo Is Nothing Then
                        Throw New Exception("No ha configurado la agenda del CRM [AgendaCRM]. Ejecute la verificacion de tablas de minetra.")
                    End If

                    Using xform As New WinForms.Schedule.Forms.xSCC140011
                        With xform
                            .InitialScheduleConfiguration = cfgInfo
                            .UserId = PROCNASA.GLOBAL.gUsuario.ID
                            ' Here Help1Answer receives ClientId, whereas the follow-up form above
                            ' receives the trade name in it.
                            .Help1Answer = Me.ClientId
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AppointmentBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only index 0 marks the RFC caption in bold red; any other choice restores regular black.
    ''' Each new Font is built from the current caption font with only the style changed.
    ''' </summary>
    Private Sub TipoComboBoxEdit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoComboBoxEdit.SelectedIndexChanged
        If Me.TipoComboBoxEdit.SelectedIndex = 0 Then
            Me.RFCLayoutControlItem.AppearanceItemCaption.Font = New Font(Me.RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Bold)
            Me.RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        Else
            Me.RFCLayoutControlItem.AppearanceItemCaption.Font = New Font(Me.RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Regular)
            Me.RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Filters the state lookup's table on its fourth column (index 3), compared with the chosen
    ''' country value. For example, an EditValue of 5 gives "&lt;column&gt; = 5", with the value
    ''' left unquoted. A null or DBNull country sets an empty filter, which shows every state.
    ''' </summary>
    Private Sub CountryLookUpEdit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountryLookUpEdit.EditValueChanged
        If bEnableEvents = True Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Dim dt As DataTable = DirectCast(Me.StateLookUpEdit.Properties.DataSource, DataTable)
                ' IIf evaluates both branches, so String.Format runs even when no country is
                ' chosen; its result is then discarded.
                dt.DefaultView.RowFilter = CStr(IIf(IsDBNull(Me.CountryLookUpEdit.EditValue) OrElse Me.CountryLookUpEdit.EditValue Is Nothing, "", String.Format("{0} = {1}", dt.Columns(3).ColumnName, Me.CountryLookUpEdit.EditValue)))
            Catch ex As Exception
                MessageBox.Show(String.Format("CountryLookUpEdit_EditValueChanged: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

End Class
