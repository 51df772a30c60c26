' Loads one client record into a single-row table, binds the form's client controls to its
' columns, and fills each lookup editor from a help table kept in a form field. It also binds a
' contacts grid and a contact editor panel to one contacts table. BindControls must run first,
' because the edit, validation and replication helpers read the controls and tables it sets up.
' Before saving, EndControlEdit pushes pending control values into the row and FormIsValid checks
' required fields in a fixed order. ReplicateCompany sends the same data to each hotel, saves a
' relation the first time a hotel succeeds, and returns the names of hotels that failed.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CRM
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects

Namespace CRM.Forms

Partial Public Class xCRC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region " Methods "

    ''' <summary>
    ''' Builds ClientDocument from the "eClient" book, then loads an existing client or adds a blank
    ''' row, then binds controls and fills lookups. A second call would bind the same control
    ''' properties again; WinForms rejects a duplicate binding, and the Catch would show that error.
    ''' </summary>
    Public Sub BindControls()

        Try

            SetProgramMessage("Obteniendo los datos de la empresa...")

            ClientDocument = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook("eClient"))
            ClientDocument.dtEnc.Columns("ParentId").DefaultValue = 0
            ClientDocument.dtEnc.Columns("RFCType").DefaultValue = -1
            ClientDocument.dtEnc.Columns("IsActive").DefaultValue = 1

            ' A positive ClientId loads an existing record by document number; zero or a negative
            ' value means a new client and gets one empty row instead.
            If ClientId > 0 Then
                ClientDocument.SetNumDocto(ClientId)
            Else
                If Not ClientDocument.dtEnc Is Nothing Then

                    ClientDocument.dtEnc.Rows.Add(ClientDocument.dtEnc.NewRow())

                End If
            End If

            ' If no row exists, for example when loading found nothing, no control is bound and no
            ' lookup is filled, and the form stays empty.
            If Not ClientDocument.dtEnc Is Nothing AndAlso ClientDocument.dtEnc.Rows.Count > 0 Then

                SetProgramMessage("Ligando los controles a los datos...")

                ' Every client binding uses dtEnc as its data source, so these controls all show
                ' the table's current row, which here is its only row.
                NombreComercialTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "NombreComercial")
                TelefonoTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Telefono")
                EmailTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Email")
                FaxTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Fax")
                ClaveTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Clave")

                ParentCompanyLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "ParentId")
                ' RFCType is stored as the combo's index: -1 means nothing chosen, FormIsValid
                ' requires an RFC when it is 0, and ReplicateCompany sends it as index + 1.
                TipoComboBoxEdit.DataBindings.Add("SelectedIndex", ClientDocument.dtEnc, "RFCType")
                GiroLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "CoreBusinessId")
                ExecutiveLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "ExecutiveId")
                SegmentoLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "MarketSegmentId")
                StatusLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "StatusId")

                RFCTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "RFC")
                CountryLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "IdPais")
                StateLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "IdEstado")
                RazonSocialTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "RazonSocial")
                CalleTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Calle")
                NoExteriorTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "NoExterior")
                NoInteriorTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "NoInterior")
                ReferenciaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Referencia")
                ColoniaFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Colonia")
                LocalidadTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Localidad")
                MunicipioTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Municipio")
                StateTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Estado")
                PaisFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Pais")
                CodigoPostalFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "CodigoPostal")

                SetProgramMessage("Obteniendo la ayuda de empresas padre...")

                Dim objClient As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client
                Dim dtClients As DataTable = objClient.GetSimpleHelpTable()

                ' Display and value members are picked by column position, not by name, so the
                ' help table's column order matters: column 0 holds the value and column 2 the
                ' display text.
                With Me.ParentCompanyLookUpEdit.Properties
                    .DataSource = dtClients
                    .DisplayMember = dtClients.Columns(2).ColumnName
                    .ValueMember = dtClients.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de ejecutivas...")

                ' Lookup tables are kept in form fields and fetched only when the field is Nothing
                ' or has no rows, so a table already loaded is reused.
                If dtExecutives Is Nothing OrElse dtExecutives.Rows.Count <= 0 Then

                    Dim objPasswordBook As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable

                    dtExecutives = objPasswordBook.GetSimpleHelpTable()

                End If

                With Me.ExecutiveLookUpEdit.Properties
                    .DataSource = dtExecutives
                    .DisplayMember = dtExecutives.Columns(3).ColumnName
                    .ValueMember = dtExecutives.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de giros disponibles...")

                If dtCoreBusiness Is Nothing OrElse dtCoreBusiness.Rows.Count <= 0 Then
                    dtCoreBusiness = CLS_CoreBusiness_BAL.GetSimpleHelpTable()
                End If

                With Me.GiroLookUpEdit.Properties
                    .DataSource = dtCoreBusiness
                    .DisplayMember = dtCoreBusiness.Columns(1).ColumnName
                    .ValueMember = dtCoreBusiness.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de segmentos de mercado disponibles...")

                If dtMarketSegment Is Nothing OrElse dtMarketSegment.Rows.Count <= 0 Then
                    dtMarketSegment = CLS_MarketSegmentBAL.GetSimpleHelpTable()
                End If

                With Me.SegmentoLookUpEdit.Properties
                    .DataSource = dtMarketSegment
                    .DisplayMember = dtMarketSegment.Columns(1).ColumnName
                    .ValueMember = dtMarketSegment.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de países disponibles...")

                If dtCountry Is Nothing OrElse dtCountry.Rows.Count <= 0 Then
                    dtCountry = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country.GetSimpleHelpTable()
                End If

                With Me.CountryLookUpEdit.Properties
                    .DataSource = dtCountry
                    .DisplayMember = dtCountry.Columns(2).ColumnName
                    .ValueMember = dtCountry.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de estados de la república disponibles...")

                If dtState Is Nothing OrElse dtState.Rows.Count <= 0 Then
                    dtState = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.State.GetSimpleHelpTable()
                End If

                ' Limits the listed states to the country selected at bind time by comparing state
                ' column 3 with the country value. For example, country value 1 gives the filter
                ' "<column 3 name> = 1". A Nothing or DBNull country gives an empty filter, which
                ' shows every state.
                dtState.DefaultView.RowFilter = IIf(IsDBNull(Me.CountryLookUpEdit.EditValue) OrElse Me.CountryLookUpEdit.EditValue Is Nothing, _
                                               String.Empty, String.Format("{0} = {1}", dtState.Columns(3).ColumnName, Me.CountryLookUpEdit.EditValue))

                With Me.StateLookUpEdit.Properties
                    .DataSource = dtState
                    .DisplayMember = dtState.Columns(2).ColumnName
                    .ValueMember = dtState.Columns(0).ColumnName
                End With

                SetProgramMessage("Obteniendo la tabla de estatus de los clientes...")

                If dtStatus Is Nothing OrElse dtStatus.Rows.Count <= 0 Then
                    dtStatus = CLS_StatusBAL.GetSimpleHelpTable()
                End If

                With Me.StatusLookUpEdit.Properties
                    .DataSource = dtStatus
                    .DisplayMember = dtStatus.Columns(1).ColumnName
                    .ValueMember = dtStatus.Columns(0).ColumnName
                End With

                SetProgramMessage("Cargando los contactos de esta empresa...")

                ' Contacts are loaded with the filter text "ClientId = N", using the current
                ' ClientId, so a client not yet saved gets "ClientId = 0" or a negative value.
                ContactDataset = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("eEndUser", String.Format("{0} = {1}", "ClientId", ClientId))

                Me.ContactsGridControl.DataSource = ContactDataset.HeaderTable
                ' Defaults are set after loading, so each contact row added later gets this
                ' ClientId and IsWhoDecides False unless the user changes them.
                ContactDataset.HeaderTable.Columns("ClientId").DefaultValue = ClientId
                ContactDataset.HeaderTable.Columns("IsWhoDecides").DefaultValue = False


                ' The editor fields use the same HeaderTable as the grid, so they show that
                ' table's current row and change when the current row changes.
                Me.ContactNameTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Name")
                Me.ContactPositionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Position")
                Me.ContactEmailTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Email")
                Me.ContactPhoneTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Telephone")
                Me.ContactExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Extension")
                Me.ContactFaxTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Fax")
                Me.ContactFaxExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "FaxExtension")
                Me.IsWhoDecidesCheckEdit.DataBindings.Add("Checked", ContactDataset.HeaderTable, "IsWhoDecides")

                ' The form starts in browse mode: the edit panel is hidden and the grid and
                ' toolbar are enabled.
                DisableContactEditingControl()

            End If

        Catch ex As Exception

            MessageBox.Show(String.Format("BindControls: {0}", ex.Message))

        End Try

    End Sub

    ''' <summary>
    ''' Commits any pending edit of the client controls into dtEnc before the row is read or saved.
    ''' Each call works on the binding manager of that control's binding.
    ''' </summary>
    Private Sub EndControlEdit()

        EndControlCurrentEdit(NombreComercialTextEdit, "Text")
        EndControlCurrentEdit(TelefonoTextEdit, "Text")
        EndControlCurrentEdit(EmailTextEdit, "Text")
        EndControlCurrentEdit(FaxTextEdit, "Text")
        EndControlCurrentEdit(ClaveTextEdit, "Text")
        EndControlCurrentEdit(ParentCompanyLookUpEdit, "EditValue")
        EndControlCurrentEdit(TipoComboBoxEdit, "SelectedIndex")
        EndControlCurrentEdit(GiroLookUpEdit, "EditValue")
        EndControlCurrentEdit(ExecutiveLookUpEdit, "EditValue")
        EndControlCurrentEdit(SegmentoLookUpEdit, "EditValue")
        EndControlCurrentEdit(StatusLookUpEdit, "EditValue")
        EndControlCurrentEdit(RFCTextEdit, "Text")
        EndControlCurrentEdit(CountryLookUpEdit, "EditValue")
        EndControlCurrentEdit(StateLookUpEdit, "EditValue")
        EndControlCurrentEdit(RazonSocialTextEdit, "Text")
        EndControlCurrentEdit(CalleTextEdit, "Text")
        EndControlCurrentEdit(NoExteriorTextEdit, "Text")
        EndControlCurrentEdit(NoInteriorTextEdit, "Text")
        EndControlCurrentEdit(ReferenciaTextEdit, "Text")
        EndControlCurrentEdit(LocalidadTextEdit, "Text")
        EndControlCurrentEdit(MunicipioTextEdit, "Text")
        EndControlCurrentEdit(StateTextEdit, "Text")
        EndControlCurrentEdit(CodigoPostalFiscalTextEdit, "Text")

    End Sub

    ''' <summary>
    ''' Ends the current edit on the binding manager behind the named bound property, which writes
    ''' the control's value into the data row. A control with no bindings is skipped. Any error is
    ''' shown in a message box and is not passed on, so the caller goes on to the next control.
    ''' </summary>
    Private Sub EndControlCurrentEdit(ByVal Sender As System.Windows.Forms.Control, ByVal PropertyName As String)

        Try

            If Sender.DataBindings.Count > 0 AndAlso Not Sender.DataBindings(PropertyName).BindingManagerBase Is Nothing Then Sender.DataBindings(PropertyName).BindingManagerBase.EndCurrentEdit()

        Catch ex As Exception

            MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of EndControlCurrentEdit: it discards the pending edit on that binding manager, and
    ''' the row keeps its last committed values.
    ''' </summary>
    Private Sub CancelControlCurrentEdit(ByVal Sender As System.Windows.Forms.Control, ByVal PropertyName As String)

        Try

            If Sender.DataBindings.Count > 0 AndAlso Not Sender.DataBindings(PropertyName).BindingManagerBase Is Nothing Then Sender.DataBindings(PropertyName).BindingManagerBase.CancelCurrentEdit()

        Catch ex As Exception

            MessageBox.Show(String.Format("CancelControlCurrentEdit: {0}", ex.Message))

        End Try

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and usually
    ''' moves focus to the control. If an exception is caught, the function ends without a Return,
    ''' so VB returns the default False.
    ''' </summary>
    Private Function FormIsValid() As Boolean

        Try

            ' Saving is blocked while a contact is being edited, meaning while
            ' EnableContactEditingControl has made the panel visible.
            If Me.ContactEditPanelControl.Visible Then
                MessageBox.Show("Finalice de editar el contacto antes de grabar.")
                Return False
            End If

            If String.IsNullOrEmpty(Me.NombreComercialTextEdit.Text.Trim()) Then
                MessageBox.Show("Debe escribir el nombre de la empresa.")
                Me.NombreComercialTextEdit.Focus()
                Return False
            End If

            If Me.TipoComboBoxEdit.SelectedIndex < 0 Then
                Me.TipoComboBoxEdit.Focus()
                MessageBox.Show("Debe indicar si la empresa es nacional o extranjera.")
                Return False
            End If

            ' Only index 0 requires the RFC text; for any other selected index an empty RFC is
            ' accepted.
            If Me.TipoComboBoxEdit.SelectedIndex = 0 AndAlso String.IsNullOrEmpty(Me.RFCTextEdit.Text) Then
                MessageBox.Show("Debe especificar el RFC de la empresa.")
                Me.RFCTextEdit.Focus()
                Return False
            End If

            ' IsNumeric rejects both an empty selection, such as DBNull, and any value that is not
            ' numeric, so a lookup that still shows its NullText fails here.
            If Me.GiroLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(Me.GiroLookUpEdit.EditValue) Then
                MessageBox.Show("Debe seleccionar el giro de la empresa.")
                Me.GiroLookUpEdit.Focus()
                Return False
            End If

            If Me.ExecutiveLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(Me.ExecutiveLookUpEdit.EditValue) Then
                MessageBox.Show("Debe seleccionar la ejecutiva.")
                Me.ExecutiveLookUpEdit.Focus()
                Return False
            End If

            If Not Me.AdditionalBooks Is Nothing AndAlso Me.AdditionalBooks.Count > 0 Then

                ' Tab page 0 is skipped. For each later tab, the first control is validated only
                ' if its type is exactly BookHeaderXtraUserControl. When that control's
                ' DataIsValid returns False, this method returns False without a message of its
                ' own.
                For i As Integer = 1 To Me.AditionalInfoXtraTabControl.TabPages.Count - 1

                    Dim objXtraUserControl As Object = Me.AditionalInfoXtraTabControl.TabPages(i).Controls(0)

                    If GetType(eBook.Controls.BookHeaderXtraUserControl).Equals(objXtraUserControl.GetType()) Then

                        If Not CType(objXtraUserControl, eBook.Controls.BookHeaderXtraUserControl).objDocumentUI.DataIsValid() Then Return False

                    End If

                Next

            End If

            ' A stats item whose caption font is bold is treated as required. Both locals point to
            ' the same item as two types, so each item must convert to both. For example, a bold
            ' caption "Segmento:" with empty control text shows "Debe seleccionar el(la) Segmento
            ' de la empresa." because the colon is removed.
            For i As Integer = 0 To Me.StatsLayoutControlGroup.Items.Count - 1

                Dim objLayoutItem As DevExpress.XtraLayout.LayoutItem = Me.StatsLayoutControlGroup(i)
                Dim objLayoutControl As DevExpress.XtraLayout.LayoutControlItem = Me.StatsLayoutControlGroup(i)

                If objLayoutItem.AppearanceItemCaption.Font.Bold Then
                    If String.IsNullOrEmpty(objLayoutControl.Control.Text) Then
                        MessageBox.Show(String.Format("Debe seleccionar el(la) {0} de la empresa.", Replace(objLayoutItem.Text, ":", String.Empty, , , CompareMethod.Binary)))
                        Return False
                    End If
                End If

            Next

            Return True


        Catch ex As Exception

            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' Enters contact edit mode: the panel becomes usable, and the grid and toolbar are disabled so
    ''' the current contact row can't change during the edit.
    ''' </summary>
    Private Sub EnableContactEditingControl()

        Me.ContactEditPanelControl.Enabled = True
        Me.ContactEditPanelControl.Visible = True
        Me.ContactsGridControl.Enabled = False
        Me.ContactPrincipalControlToolStrip.Enabled = False

    End Sub

    ''' <summary>
    ''' Returns to browse mode; it is the exact opposite of EnableContactEditingControl.
    ''' </summary>
    Private Sub DisableContactEditingControl()

        Me.ContactEditPanelControl.Enabled = False
        Me.ContactEditPanelControl.Visible = False
        Me.ContactsGridControl.Enabled = True
        Me.ContactPrincipalControlToolStrip.Enabled = True

    End Sub

    ''' <summary>
    ''' The contact's name is the only required field; it is trimmed, so a name made only of spaces
    ''' is rejected. On an exception the function returns the default False.
    ''' </summary>
    Private Function ContactConfigurationIsValid() As Boolean

        Try

            If String.IsNullOrEmpty(Me.ContactNameTextEdit.Text.Trim()) Then
                MessageBox.Show("Debe especificar el nombre del contacto.")
                Me.ContactNameTextEdit.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception

            MessageBox.Show(String.Format("ContactConfigurationIsValid: {0}", ex.Message))

        End Try

    End Function

    ''' <summary>
    ''' A ClientId of zero or less means the general data hasn't been saved, so options that need a
    ''' stored client are refused with a message.
    ''' </summary>
    Private Function CompanyHasBeenSaved() As Boolean

        If Me.ClientId <= 0 Then

            MessageBox.Show("Para utilizar esta opción debe primero guardar los datos generales de la empresa.")

            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the names of hotels where replication failed, one per line. An empty string means
    ''' every hotel succeeded or no hotel was found. If an exception is caught, the function returns
    ''' Nothing after showing a message.
    ''' </summary>
    Private Overloads Function ReplicateCompany() As String

        Try

            ' The relation object first serves as a search filter with only CompanyId set, to
            ' fetch this client's existing hotel relations. Inside the loop it is reused to hold
            ' each hotel's relation.
            Dim objHotelRelationInfo As New CLS_HotelCompanyRelationInfo()
            objHotelRelationInfo.CompanyId = Me.ClientId

            Dim lstHotelRelations As List(Of CLS_HotelCompanyRelationInfo) = CLS_HotelCompanyRelationBAL.FindBy(objHotelRelationInfo)

            Dim sbReplicationResult As New System.Text.StringBuilder

            Dim lstHoteles As List(Of CLS_HotelInfo) = CLS_HotelBAL.FindBy(New CLS_HotelInfo)

            If Not lstHoteles Is Nothing AndAlso lstHoteles.Count > 0 Then

                For Each objHotel As CLS_HotelInfo In lstHoteles

                    SetProgramMessage(String.Format("Replicando compañía en: {0}...", objHotel.Name))

                    ' The result may be Nothing; the code below treats Nothing as "no relation
                    ' yet", and only in that case is a relation saved after a successful
                    ' replication.
                    objHotelRelationInfo = GetHotelRelation(lstHotelRelations, objHotel.Id)

                    Dim objRelatedCompany As New CLS_HotelCompanyInfo()

                    With objRelatedCompany

                        ' When a stored relation with a positive Id and a company code exists,
                        ' that code is reused, so the hotel keeps the same code. Otherwise the
                        ' form's Clave is sent.
                        If Not objHotelRelationInfo Is Nothing AndAlso objHotelRelationInfo.Id > 0 AndAlso Not String.IsNullOrEmpty(objHotelRelationInfo.CompanyCode) Then
                            .CveCia = objHotelRelationInfo.CompanyCode
                        Else
                            .CveCia = Me.ClaveTextEdit.Text
                        End If

                        .NomCia = Me.NombreComercialTextEdit.Text
                        .TypTab = objHotel.StatType
                        .Ciudad = Me.MunicipioTextEdit.Text
                        .CodPos = Me.CodigoPostalFiscalTextEdit.Text
                        .Coloni = Me.ColoniaFiscalTextEdit.Text

                        ' The segment code is taken from the displayed text up to the first "-".
                        ' For example, "05-Corporativo" gives "05", and text with no "-" is used
                        ' whole. Nothing is sent when the editor shows its NullText.
                        If Me.SegmentoLookUpEdit.Text <> Me.SegmentoLookUpEdit.Properties.NullText Then
                            .CvSeme = Split(Me.SegmentoLookUpEdit.Text, "-")(0)
                        End If

                        ' Street, outer number and inner number are joined with single spaces, so
                        ' an empty inner number leaves a trailing space.
                        .Direcc = String.Format("{0} {1} {2}", Me.CalleTextEdit.Text, Me.NoExteriorTextEdit.Text, Me.NoInteriorTextEdit.Text)
                        .Email = Me.EmailTextEdit.Text
                        .Estado = Me.StateTextEdit.Text
                        .Pais = Me.PaisFiscalTextEdit.Text
                        .Fax = Me.FaxTextEdit.Text
                        .RazonS = Me.RazonSocialTextEdit.Text
                        .RFC = Me.RFCTextEdit.Text
                        .Telefo = Me.TelefonoTextEdit.Text
                        ' The index is sent one-based, so 0 becomes 1 and 1 becomes 2; with no
                        ' selection (-1), OriEmp is not set.
                        If Me.TipoComboBoxEdit.SelectedIndex >= 0 Then .OriEmp = Me.TipoComboBoxEdit.SelectedIndex + 1

                        If Not Me.ContactDataset Is Nothing AndAlso Me.ContactDataset.HeaderTable.Rows.Count > 0 Then

                            ' CurrentRows leaves out deleted contacts. Only the first three
                            ' remaining rows fill the Conta1–Conta3 slots, so with four contacts
                            ' the fourth is not sent.
                            Dim ContactRows() As DataRow = Me.ContactDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            Dim ContactIndex As Integer = 0

                            For Each dr As DataRow In ContactRows
                                Select Case ContactIndex
                                    Case 0
                                        .Conta1 = dr("Name").ToString().Trim()
                                        .PuesC1 = dr("Position").ToString().Trim()
                                        .Email1 = dr("Email").ToString().Trim()
                                        .TelC1 = dr("Telephone").ToString().Trim()
                                        .ExtC1 = dr("Extension").ToString().Trim()
                                    Case 1
                                        .Conta2 = dr("Name").ToString().Trim()
                                        .PuesC2 = dr("Position").ToString().Trim()
                                        .Email2 = dr("Email").ToString().Trim()
                                        .TelC2 = dr("Telephone").ToString().Trim()
                                        .ExtC2 = dr("Extension").ToString().Trim()
                                    Case 2
                                        .Conta3 = dr("Name").ToString().Trim()
                                        .PuesC3 = dr("Position").ToString().Trim()
                                        .Email3 = dr("Email").ToString().Trim()
                                        .TelC3 = dr("Telephone").ToString().Trim()
                                        .ExtC3 = dr("Extension").ToString().Trim()
                                End Select
                                ContactIndex += 1
                            Next

                        End If

                    End With

                    Dim FlgResult As Boolean = False

                    ' An exception from the hotel call is swallowed, and FlgResult stays False, so
                    ' it counts as a failure for that hotel only and the loop goes on.
                    Try
                        FlgResult = CLS_HotelBAL.ReplicateCompany(objHotel, objRelatedCompany)
                    Catch ex As Exception
                    End Try

                    If FlgResult Then

                        ' A relation is saved only when none existed before, and it stores the
                        ' code actually sent. An existing relation is not updated.
                        If objHotelRelationInfo Is Nothing AndAlso FlgResult Then

                            objHotelRelationInfo = New CLS_HotelCompanyRelationInfo()
                            objHotelRelationInfo.CompanyCode = objRelatedCompany.CveCia
                            objHotelRelationInfo.CompanyId = Me.ClientId
                            objHotelRelationInfo.HotelId = objHotel.Id

                            CLS_HotelCompanyRelationBAL.Save(objHotelRelationInfo)

                        End If

                    Else

                        ' Failed hotels are listed by name, one per line, in the order they were
                        ' processed.
                        sbReplicationResult.AppendLine(String.Format("{0}", objHotel.Name))

                    End If

                Next

            End If

            Return sbReplicationResult.ToString()

        Catch ex As Exception

            MessageBox.Show(String.Format("ReplicateCompany: {0}", ex.Message))

        End Try

    End Function

#End Region

End Class

End Namespace
