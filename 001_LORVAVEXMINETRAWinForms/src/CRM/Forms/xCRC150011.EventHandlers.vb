' Handles the client edit form's events: saving the client header, its contacts and additional
' books, checking email and RFC input, editing contacts through the grid and side editors, opening
' follow-up and call forms, filtering states by country, and running configured process buttons.
' Several handlers share the bEnableEvents flag as a re-entry guard. They clear it on entry, show
' a wait cursor, and restore both in Finally, so an event raised by their own side effects returns
' without acting. ClientId links the steps: zero marks an unsaved client, saving or picking a
' duplicate sets it, and follow-up, call and process actions pass it on.
Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Private Sub SaveBarButtonItem_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        ' The guard is cleared before any work, so validating events or value changes raised while
        ' saving return at once instead of re-entering this handler.
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Dim ConfigObject As LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo = Nothing
                If FormIsValid() Then
                    'Ahora obtenemos la siguiente Clave valida agregando la siguiente letra al abecedario (0 - 999)
                    Dim IsNewClient As Boolean = (ClientId = 0)
                    ConfigObject = LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject
                    If IsNewClient Then
                        ' The stored next code is only a starting guess; when it is Nothing or
                        ' empty the search starts from "0001".
                        Dim NextCode As String = ConfigObject.ClientNextCode
                        If Not String.IsNullOrEmpty(NextCode) Then
                            ClaveTextEdit.Text = NextCode
                        Else
                            ClaveTextEdit.Text = "0001"
                        End If

                        ' The loop has no exit except a free code: each candidate is looked up by
                        ' Clave alone, and a match replaces it with GetNextCode36 of itself. For
                        ' example, if the stored code and the one after it are both taken, FindBy
                        ' runs three times and the third candidate is kept.
                        Do While True
                            'Checamos si ya existe la clave, si no existe, entonces abandonamos el ciclo
                            Dim MyClientDAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.CLS_ClientDAL
                            Dim MyClientInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ClientInfo
                            MyClientInfo.Clave = ClaveTextEdit.Text
                            Dim ClientList As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ClientInfo) = MyClientDAL.FindBy(MyClientInfo)
                            If (Not ClientList Is Nothing AndAlso ClientList.Count > 0) Then
                                ClaveTextEdit.Text = EVRERA.BusinessLayer.CLS_AlphaNumericCodes.GetNextCode36(ClaveTextEdit.Text)
                            Else
                                Exit Do
                            End If
                        Loop
                    End If

                    ' EndControlEdit runs before the save so a value still being typed in an
                    ' editor reaches the header row; without it that value would be missing from
                    ' what is saved.
                    SetProgramMessage("Guardando los cambios, espere un momento por favor...")
                    'Hace el push de todos los valores en la multicapa
                    EndControlEdit()

                    'Aquí se guardan los datos en eBook(XXX) y se obtiene el ClientId
                    ClientDocument.Save()
                    ' The number comes from the first header row after the save. If num_doc is
                    ' DBNull, ClientId keeps its earlier value, so a new client stays at 0 and
                    ' everything below is skipped.
                    If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("num_doc")) Then
                        ClientId = CType(ClientDocument.dtEnc.Rows(0).Item("num_doc"), Integer)
                    End If

                    ' With no positive ClientId the handler ends without a message and the form
                    ' stays open.
                    If ClientId > 0 Then
                        If IsNewClient Then
                            ' The stored next code becomes the one after the code just used, so
                            ' the next new client's search starts past it rather than re-probing
                            ' taken codes.
                            ConfigObject.ClientNextCode = EVRERA.BusinessLayer.CLS_AlphaNumericCodes.GetNextCode36(ClaveTextEdit.Text)
                            LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.Save(ConfigObject)
                        End If

                        'Actualizamos primero los contactos.
                        Dim HeaderRows() As System.Data.DataRow = ContactDataset.HeaderTable.Select("", "", System.Data.DataViewRowState.Added)
                        ' Only rows in the Added state are stamped, because new contacts could not
                        ' know ClientId before the header save produced it; existing contacts keep
                        ' their stored ClientId. This is why contacts are written after the
                        ' header.
                        If HeaderRows IsNot Nothing AndAlso HeaderRows.Length > 0 Then
                            For Each ContactRow As System.Data.DataRow In HeaderRows
                                ContactRow("ClientId") = ClientId
                            Next
                        End If
                        ContactDataset.Update()

                        'Save additional books
                        SaveAdditionalBooks()
                        ' An empty string means either replication is off or ReplicateCompany
                        ' reported no failures; both lead to the success branch.
                        Dim sCompaniesNotReplicated As String = ""

                        If ConfigObject.AllowFrontReplication Then
                            'Le mandamos al servidor el evento para que él alla hecho las replication
                            SetProgramMessage("Replicando a hoteles...")
                            sCompaniesNotReplicated = ReplicateCompany()
                        End If

                        If String.IsNullOrEmpty(sCompaniesNotReplicated) Then
                            MessageBox.Show("Datos actualizados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DialogResult = System.Windows.Forms.DialogResult.OK
                            Me.Close()
                        Else
                            ' {0} is a line break and {1} the list returned by ReplicateCompany;
                            ' the data is already stored, so DialogResult is still OK but the form
                            ' is not closed here.
                            MessageBox.Show(String.Format("Los datos fueron almacenados en el sistema, sin embargo, no fue posible replicar esa información en los siguientes hoteles: {0}{0}{1}{0}Verifique la conectividad con los hoteles.", ControlChars.NewLine, sCompaniesNotReplicated))
                            DialogResult = System.Windows.Forms.DialogResult.OK
                        End If

                    End If
                End If
            Catch exc As Exception
                ' Any failure from validation to replication ends here; anything already saved
                ' before the exception is not undone.
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", exc.Message))
            Finally
                ' Finally clears the status text and restores the guard even when FormIsValid
                ' fails or an exception occurs.
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Only digit keystrokes and Backspace reach the postal code editor; every other character is discarded.
    ''' </summary>
    Private Sub CodigoPostalTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodigoPostalFiscalTextEdit.KeyPress
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the client and contact email editors; sender is typed as Object, so sender.Text is
    ''' resolved at run time for whichever editor raised the event. Setting e.Cancel keeps focus in
    ''' the editor until IsValidEmailAddress accepts the trimmed text.
    ''' </summary>
    Private Sub EmailTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles EmailTextEdit.Validating, ContactEmailTextEdit.Validating
        If Not EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(sender.Text.Trim) Then
            MessageBox.Show("Debe elegir un correo electrónico válido.")
            e.Cancel = True
        End If
    End Sub

    Private Sub RFCTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles RFCTextEdit.Validating
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' A failed format check cancels validation but does not stop the duplicate search
                ' below, so both messages can appear in one pass.
                If Not EVRERA.BusinessLayer.CLS_RegEx.IsRFCValid(RFCTextEdit.Text.Trim) Then
                    MessageBox.Show("Debe seleccionar un RFC Válido. Ejemplo: AAA010101AAA")
                    e.Cancel = True
                End If

                ' The duplicate search runs only for a client without a stored number, since an
                ' existing client is expected to keep its own RFC.
                If ClientId <= 0 Then
                    'Buscamos si ya existe una empresa con el mismo RFC
                    Dim MyClientInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ClientInfo
                    MyClientInfo.RFC = RFCTextEdit.Text
                    Dim MyClientBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client
                    Dim FoundedClients As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_ClientInfo) = MyClientBAL.FindBy(MyClientInfo)
                    If Not FoundedClients Is Nothing AndAlso FoundedClients.Count > 0 Then
                        'Si estamos tratando de crear uno nuevo, entonces vamos a mostrar una ventanita con los que encontró con el RFC
                        Using MyForm As New xCRC180010
                            ' If the user accepts a client in xCRC180010, this form switches to
                            ' that client: ClientId and the document number are set, so the next
                            ' save sees ClientId <> 0, skips code assignment and stores under the
                            ' chosen number.
                            MyForm.DuplicateClientsGridControl.DataSource = FoundedClients
                            If MyForm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                If MyForm.ClientId > 0 Then
                                    ClientId = MyForm.ClientId
                                    ClientDocument.SetNumDocto(ClientId)
                                End If
                            End If
                        End Using
                    End If
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format("RFCTextEdit_Validating: {0}", exc.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub FollowUpHistoryBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If CompanyHasBeenSaved() Then
                    Using MyForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC100011
                        With MyForm
                            ' The schedule form is filtered on idhelp1, so only entries recorded
                            ' with this client's ClientId are listed.
                            .DesiredFilter = String.Format("idhelp1 = {0}", ClientId)
                            .GridTitle = String.Format("Historial de seguimientos realizados a {0}", NombreComercialTextEdit.Text)
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format("CallHistoryBarButtonItem_ItemClick: {0}", exc.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds a blank row to the grid's DataTable and focuses it; bContactNewRow lets Cancel remove
    ''' that row again. A DataSource that is not a DataTable fails the conversion and is reported by
    ''' the Catch.
    ''' </summary>
    Private Sub tsbAddContact_Click(sender As Object, e As EventArgs) Handles tsbAddContact.Click
        Try
            If ContactsGridControl.DataSource IsNot Nothing Then
                Dim MyDT As DataTable = ContactsGridControl.DataSource
                'Se crea la construccón del nuevo registro a insertar
                MyDT.Rows.Add(MyDT.NewRow)
                'Despúes de agregar la línea, se obtiene el objeto ColumView para moverlo
                'hasta la última posición.
                ContactsGridView.MoveLast()
                bContactNewRow = True
                EnableContactEditingControl()
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("tsbAddContact_Click: {0}", exc.Message))
        End Try
    End Sub

    Private Sub tsbCancelContact_Click(sender As Object, e As EventArgs) Handles tsbCancelContact.Click
        Try
            ' Each side editor's pending binding edit is discarded, restoring the values of the
            ' focused contact row.
            CancelControlCurrentEdit(ContactNameTextEdit, "Text")
            CancelControlCurrentEdit(ContactPositionTextEdit, "Text")
            CancelControlCurrentEdit(ContactEmailTextEdit, "Text")
            CancelControlCurrentEdit(ContactPhoneTextEdit, "Text")
            CancelControlCurrentEdit(ContactExtensionTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
            CancelControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")

            ' Only a row created by Add is removed; it relies on that row still being focused
            ' after MoveLast. Cancelling an edit of an existing contact keeps the row.
            If bContactNewRow AndAlso ContactsGridView.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                ContactsGridView.DeleteRow(ContactsGridView.FocusedRowHandle)
            End If
            bContactNewRow = False
            DisableContactEditingControl()
        Catch exc As Exception
            MessageBox.Show(String.Format("tsbCancelContact_Click: {0}", exc.Message))
        End Try
    End Sub

    Private Sub tsbAcceptContact_Click(sender As Object, e As EventArgs) Handles tsbAcceptContact.Click
        Try
            If ContactsGridControl.DataSource IsNot Nothing Then
                ' When ContactConfigurationIsValid fails, nothing is committed and the editors
                ' stay enabled so the user can correct them.
                If ContactConfigurationIsValid() Then
                    ' Committing the editors writes their values into the focused row; the row
                    ' stays in the table until the save handler writes contacts after the header.
                    EndControlCurrentEdit(ContactNameTextEdit, "Text")
                    EndControlCurrentEdit(ContactPositionTextEdit, "Text")
                    EndControlCurrentEdit(ContactEmailTextEdit, "Text")
                    EndControlCurrentEdit(ContactPhoneTextEdit, "Text")
                    EndControlCurrentEdit(ContactExtensionTextEdit, "Text")
                    EndControlCurrentEdit(ContactFaxTextEdit, "Text")
                    EndControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
                    EndControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")

                    bContactNewRow = False
                    DisableContactEditingControl()
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("tsbAcceptContact_Click: {0}", exc.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a contact row opens the same editing mode as the Edit button.
    ''' </summary>
    Private Sub tsbEditContact_Click(sender As Object, e As EventArgs) Handles tsbEditContact.Click, ContactsGridView.DoubleClick
        Try
            If ContactsGridControl.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                EnableContactEditingControl()
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("tsbEditContact_Click: {0}", exc.Message))
        End Try
    End Sub

    Private Sub tsbDeleteContact_Click(sender As Object, e As EventArgs) Handles tsbDeleteContact.Click
        Try
            ' Deletion asks for confirmation and acts on the focused row only.
            If ContactsGridView.DataSource IsNot Nothing AndAlso ContactsGridView.DataRowCount > 0 Then
                If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ContactsGridView.DeleteRow(ContactsGridView.FocusedRowHandle)
                End If
            End If
        Catch exc As Exception
            MessageBox.Show(String.Format("tsbDeleteContact_Click: {0}", exc.Message))
        End Try
    End Sub

    Private Sub FollowUpBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If CompanyHasBeenSaved() Then
                    Dim ScheduleBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
                    ' The schedule form cannot open without the "AgendaCRM" configuration; a
                    ' missing one is thrown so the Catch shows the instruction to the user.
                    Dim ScheduleConfig As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = ScheduleBAL.GetScheduleConfig("AgendaCRM")
                    If ScheduleConfig Is Nothing Then
                        Throw New Exception("No ha configurado la agenda del CRM [AgendaCRM]. Ejecute la verificacion de tablas de minetra.")
                    End If
                    Using MyForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC140011
                        'Leemos la configuración inicial de la agenda
                        With MyForm
                            .InitialScheduleConfiguration = ScheduleConfig
                            .UserId = EVRERA.GLOBAL.gUsuario.ID
                            ' Here Help1Answer carries the ClientId, while the call form below
                            ' receives ClientId as HelpId1 and the trade name as Help1Answer.
                            .Help1Answer = ClientId
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format("FollowUpBarButtonItem_ItemClick: {0}", exc.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub RegisterCallBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If CompanyHasBeenSaved() Then
                    Using MyForm As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC150011
                        With MyForm
                            .UserId = EVRERA.GLOBAL.gUsuario.ID
                            .HelpId1 = ClientId
                            .Help1Answer = NombreComercialTextEdit.Text
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch exc As Exception
                MessageBox.Show(String.Format("RegisterCallBarButtonItem_ItemClick: {0}", exc.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub TipoComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TipoComboBoxEdit.SelectedIndexChanged
        ' Index 0 of the type list marks the RFC caption bold and red, any other index regular and
        ' black; a new Font is built from the current one each time.
        If TipoComboBoxEdit.SelectedIndex = 0 Then
            RFCLayoutControlItem.AppearanceItemCaption.Font = New Font(RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Bold)
            RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        Else
            RFCLayoutControlItem.AppearanceItemCaption.Font = New Font(RFCLayoutControlItem.AppearanceItemCaption.Font, FontStyle.Regular)
            RFCLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
        End If
    End Sub

    Private Sub CountryLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles CountryLookUpEdit.EditValueChanged
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Dim dt As DataTable = StateLookUpEdit.Properties.DataSource
                ' The state list's DefaultView is filtered on its fourth column (index 3) equal to
                ' the chosen country, inserted without quotes; e.g. EditValue 52 gives the filter
                ' "<column> = 52". A null or DBNull country clears the filter and shows all
                ' states.
                dt.DefaultView.RowFilter = CStr(IIf(IsDBNull(CountryLookUpEdit.EditValue) OrElse CountryLookUpEdit.EditValue Is Nothing, "", String.Format("{0} = {1}", dt.Columns(3).ColumnName, CountryLookUpEdit.EditValue)))
            Catch exc As Exception
                MessageBox.Show(String.Format("CountryLookUpEdit_EditValueChanged: {0}", exc.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ProcessButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim MyBarButtonItem As DevExpress.XtraBars.BarButtonItem = e.Item
                ' The button's Tag holds the CLS_ButtonInfo whose ExeParameters and process
                ' settings drive this run.
                Dim ButtonInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = MyBarButtonItem.Tag
                Dim ParameterCollection As New Hashtable

                ' Parameters are split on single spaces, so doubled spaces yield empty tokens that
                ' are skipped below.
                Dim MyStrings() As String = ButtonInfo.ExeParameters.Trim.Split(CChar(" "))
                If MyStrings IsNot Nothing AndAlso MyStrings.Count > 0 Then
                    For Each OneString As String In MyStrings
                        If Not String.IsNullOrEmpty(OneString) Then
                            ' A token containing "]" is literal: its brackets are stripped for the
                            ' column lookup but restored in the key. For "[RFC] Nombre", if both
                            ' columns exist, the keys are "[RFC]" and "Nombre", each with the
                            ' first header row's value; tokens naming no header column are
                            ' dropped.
                            Dim bIsLiteral As Boolean = InStr(OneString, "]") > 0
                            OneString = OneString.Replace("[", "")
                            OneString = OneString.Replace("]", "")

                            If Not String.IsNullOrEmpty(OneString) AndAlso ClientDocument.dtEnc.Columns.Contains(OneString) Then
                                ParameterCollection.Add(IIf(bIsLiteral, String.Format("[{0}]", OneString), OneString), ClientDocument.dtEnc.Rows(0).Item(OneString))
                            End If
                        End If
                    Next
                End If

                'Ponemos el ID de algunos controles para asegurarnos
                ParameterCollection.Add("IdEmpresa", ClientId)
                ' Both keys carry ClientId. Hashtable.Add throws on a repeated key, so a repeated
                ' token or an unbracketed token named IdEmpresa or ClientId stops the process
                ' before it runs, and the Catch reports it.
                ParameterCollection.Add("ClientId", ClientId)
                Dim MyProcess As New LORVAVEX.MINETRA.WinForms.eBook.CLS_Process
                MyProcess.ExecuteProcess(ButtonInfo, ParameterCollection)
            Catch exc As Exception
                MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", exc.Message))
            Finally
                ' The guard and cursor are restored whether ExecuteProcess succeeds or throws.
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
End Namespace
