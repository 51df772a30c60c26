' Loads one client record into this form, edits and validates it, and copies it to each hotel.
' BindControls loads the record, binds the form's editors to it, fills the lookup lists, and binds
' the contacts grid and panel to the client's contacts; the other methods need those bindings.
' Lookup tables are kept in fields, so a later call reuses any table that already has rows.
' FormIsValid and ContactConfigurationIsValid check input, and the two panel methods switch
' between the contact grid and the contact editor. ReplicateCompany sends the form's current
' values and up to three contacts to every hotel found, saves a new relation record after each
' first success, and returns the names of the hotels that failed.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks

Partial Public Class xCRC150410

#Region "Procedimientos"

    Public Sub BindControls()
        Try
            SetProgramMessage("Obteniendo los datos de la empresa...")
            ' The client document is built from the "eClient" book, and its header table dtEnc
            ' holds the client row that every editor below binds to.
            ClientDocument = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook("eClient"))

            ' The defaults are set before any row is added, so a new row starts with ParentId 0,
            ' RFCType -1 and IsActive 1. RFCType -1 shows as no selection in the bound
            ' TipoComboBoxEdit, which FormIsValid then rejects.
            ClientDocument.dtEnc.Columns("ParentId").DefaultValue = 0
            ClientDocument.dtEnc.Columns("RFCType").DefaultValue = -1
            ClientDocument.dtEnc.Columns("IsActive").DefaultValue = 1
            ' A positive ClientId loads the stored client through SetNumDocto; otherwise one blank
            ' row, holding the defaults above, is added for a new client.
            If ClientId > 0 Then
                ClientDocument.SetNumDocto(ClientId)
            Else
                If ClientDocument.dtEnc IsNot Nothing Then ClientDocument.dtEnc.Rows.Add(ClientDocument.dtEnc.NewRow())
            End If

            ' Without a row there is nothing to bind, so all binding and lookup loading is skipped
            ' and the form stays unbound.
            If ClientDocument.dtEnc IsNot Nothing AndAlso ClientDocument.dtEnc.Rows.Count > 0 Then
                SetProgramMessage("Ligando los controles a los datos...")
                ' Every binding here points at dtEnc, so the editors show and write the current
                ' row, which is the single loaded or new row.
                NombreComercialTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "NombreComercial")
                TelefonoTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Telefono")
                EmailTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Email")
                FaxTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Fax")
                ClaveTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Clave")
                ParentCompanyLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "ParentId")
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
                ' In the parent-company help table, column 0 is stored in ParentId and column 2 is
                ' shown to the user.
                Dim objClient As New DefaultBooks.Client
                Dim dtTemp As DataTable = objClient.GetSimpleHelpTable
                With ParentCompanyLookUpEdit.Properties
                    .DataSource = dtTemp
                    .DisplayMember = dtTemp.Columns(2).ColumnName
                    .ValueMember = dtTemp.Columns(0).ColumnName
                End With


                ' The table is fetched only when the field is empty or has no rows, so a second
                ' BindControls call reuses the list already loaded.
                If dtExecutives Is Nothing OrElse dtExecutives.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de ejecutivas...")
                    Dim objPasswords As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()
                    dtExecutives = objPasswords.GetSimpleHelpTable
                End If
                With ExecutiveLookUpEdit.Properties
                    .DataSource = dtExecutives
                    ' Executives show column 3 and store column 0, the value bound to ExecutiveId.
                    .DisplayMember = dtExecutives.Columns(3).ColumnName
                    .ValueMember = dtExecutives.Columns(0).ColumnName
                End With

                If dtCoreBusiness Is Nothing OrElse dtCoreBusiness.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de giros disponibles...")
                    dtCoreBusiness = CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.GetSimpleHelpTable()
                End If
                With GiroLookUpEdit.Properties
                    .DataSource = dtCoreBusiness
                    ' Business lines and market segments both show column 1 and store column 0.
                    .DisplayMember = dtCoreBusiness.Columns(1).ColumnName
                    .ValueMember = dtCoreBusiness.Columns(0).ColumnName
                End With


                If dtMarketSegment Is Nothing OrElse dtMarketSegment.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de segmentos de mercado disponibles...")
                    dtMarketSegment = CoreFoundation.CRM.BusinessLayer.CLS_MarketSegmentBAL.GetSimpleHelpTable()
                End If
                With SegmentoLookUpEdit.Properties
                    .DataSource = dtMarketSegment
                    .DisplayMember = dtMarketSegment.Columns(1).ColumnName
                    .ValueMember = dtMarketSegment.Columns(0).ColumnName
                End With

                If dtCountry Is Nothing OrElse dtCountry.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de países disponibles...")
                    dtCountry = DefaultBooks.Country.GetSimpleHelpTable()
                End If
                With CountryLookUpEdit.Properties
                    .DataSource = dtCountry
                    ' Countries show column 2 and store column 0, the IdPais value.
                    .DisplayMember = dtCountry.Columns(2).ColumnName
                    .ValueMember = dtCountry.Columns(0).ColumnName
                End With


                If dtState Is Nothing OrElse dtState.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de estados de la república disponibles...")
                    dtState = DefaultBooks.State.GetSimpleHelpTable()
                End If
                ' The state list is narrowed by the country value already bound above. Column 3 of
                ' dtState is compared to that value: with country 5 the filter is "<column 3 name>
                ' = 5". When the country value is Nothing or DBNull, the empty filter shows every
                ' state.
                dtState.DefaultView.RowFilter = IIf(IsDBNull(CountryLookUpEdit.EditValue) OrElse CountryLookUpEdit.EditValue Is Nothing, "", String.Format("{0} = {1}", dtState.Columns(3).ColumnName, CountryLookUpEdit.EditValue))
                With StateLookUpEdit.Properties
                    .DataSource = dtState
                    .DisplayMember = dtState.Columns(2).ColumnName
                    .ValueMember = dtState.Columns(0).ColumnName
                End With

                If dtStatus Is Nothing OrElse dtStatus.Rows.Count <= 0 Then
                    SetProgramMessage("Obteniendo la tabla de estatus de los clientes...")
                    dtStatus = CoreFoundation.CRM.BusinessLayer.CLS_StatusBAL.GetSimpleHelpTable()
                End If
                With StatusLookUpEdit.Properties
                    .DataSource = dtStatus
                    .DisplayMember = dtStatus.Columns(1).ColumnName
                    .ValueMember = dtStatus.Columns(0).ColumnName
                End With

                'Bindings para el grid de contactos
                SetProgramMessage("Cargando los contactos de esta empresa...")
                ' Contacts are read with the filter "ClientId = n", for example "ClientId = 42".
                ' For a new client the filter uses the current ClientId, which is not positive, so
                ' the grid starts with whatever rows match that value.
                ContactDataset = New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("eEndUser", String.Format("{0} = {1}", "ClientId", ClientId))
                ContactsGridControl.DataSource = ContactDataset.HeaderTable
                ' New contact rows get this client's id and IsWhoDecides False, so rows added in
                ' the grid are linked to this client without extra code.
                ContactDataset.HeaderTable.Columns("ClientId").DefaultValue = ClientId
                ContactDataset.HeaderTable.Columns("IsWhoDecides").DefaultValue = False

                ' These editors bind to the same HeaderTable as the grid, so they edit whichever
                ' contact row the grid has made current.
                ContactNameTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Name")
                ContactPositionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Position")
                ContactEmailTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Email")
                ContactPhoneTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Telephone")
                ContactExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Extension")
                ContactFaxTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "Fax")
                ContactFaxExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "FaxExtension")
                IsWhoDecidesCheckEdit.DataBindings.Add("Checked", ContactDataset.HeaderTable, "IsWhoDecides")
                ' The form starts in grid mode, with the contact editor hidden and the grid
                ' enabled.
                DisableContactEditingControl()
            End If
        Catch ex As Exception
            ' Any failure is shown with the method name as prefix. Bindings added before the
            ' failure stay in place.
            MessageBox.Show(String.Format("BindControls: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Commits pending editor changes into dtEnc before the row is read or saved. The value typed
    ''' in a bound editor may not reach the DataRow until the edit is ended.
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
    ''' The Count check skips controls that have no bindings. For a bound control, EndCurrentEdit on
    ''' the binding's manager writes the pending values into the current DataRow. Any exception is
    ''' shown rather than raised, so the caller goes on with the next control.
    ''' </summary>
    Private Sub EndControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        Try
            If Sender.DataBindings.Count > 0 AndAlso Sender.DataBindings(PropertyName).BindingManagerBase IsNot Nothing Then
                Sender.DataBindings(PropertyName).BindingManagerBase.EndCurrentEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as EndControlCurrentEdit, but CancelCurrentEdit drops the pending changes and
    ''' restores the row's last committed values.
    ''' </summary>
    Private Sub CancelControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        Try
            If Sender.DataBindings.Count > 0 AndAlso Sender.DataBindings(PropertyName).BindingManagerBase IsNot Nothing Then
                Sender.DataBindings(PropertyName).BindingManagerBase.CancelCurrentEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CancelControlCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, which shows a message and
    ''' usually moves focus to the field at fault. If an exception occurs, the message is shown and
    ''' the function ends without a Return, so it gives the default False.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            ' Saving is blocked while the contact editor is open, so a half-edited contact is
            ' never saved with the company.
            If ContactEditPanelControl.Visible Then
                MessageBox.Show("Finalice de editar el contacto antes de grabar.")
                Return False
            End If

            If String.IsNullOrEmpty(NombreComercialTextEdit.Text.Trim) Then
                MessageBox.Show("Debe escribir el nombre de la empresa.")
                NombreComercialTextEdit.Focus()
                Return False
            End If

            If TipoComboBoxEdit.SelectedIndex < 0 Then
                TipoComboBoxEdit.Focus()
                MessageBox.Show("Debe indicar si la empresa es nacional o extranjera.")
                Return False
            End If

            ' An RFC is required only for combo index 0. Index 1 passes with an empty RFC.
            If TipoComboBoxEdit.SelectedIndex = 0 AndAlso String.IsNullOrEmpty(RFCTextEdit.Text) Then
                MessageBox.Show("Debe especificar el RFC de la empresa.")
                RFCTextEdit.Focus()
                Return False
            End If

            ' The lookups hold the selected key, so an empty or non-numeric EditValue means no row
            ' was chosen from the list.
            If GiroLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(GiroLookUpEdit.EditValue) Then
                MessageBox.Show("Debe seleccionar el giro de la empresa.")
                GiroLookUpEdit.Focus()
                Return False
            End If

            If ExecutiveLookUpEdit.EditValue Is Nothing OrElse Not IsNumeric(ExecutiveLookUpEdit.EditValue) Then
                MessageBox.Show("Debe seleccionar la ejecutiva.")
                ExecutiveLookUpEdit.Focus()
                Return False
            End If

            If AdditionalBooks IsNot Nothing AndAlso AdditionalBooks.Count > 0 Then
                ' The loop starts at index 1, so the first tab page is never checked. On each
                ' later page only the first child control is checked, and only when its runtime
                ' type is exactly BookHeaderXtraUserControl, because the type test uses Equals and
                ' not inheritance.
                For i As Integer = 1 To AditionalInfoXtraTabControl.TabPages.Count - 1
                    Dim Ctl = AditionalInfoXtraTabControl.TabPages(i).Controls(0)
                    If GetType(eBook.Controls.BookHeaderXtraUserControl).Equals(Ctl.GetType) Then
                        ' A failed additional book returns False with no message here. Any message
                        ' comes from DataIsValid.
                        If Not CType(Ctl, eBook.Controls.BookHeaderXtraUserControl).objDocumentUI.DataIsValid Then
                            Return False
                        End If
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Contact-edit mode: the editor panel is shown and the grid and its toolbar are disabled, so
    ''' the current contact row cannot change during the edit.
    ''' </summary>
    Private Sub EnableContactEditingControl()
        ContactEditPanelControl.Enabled = True
        ContactEditPanelControl.Visible = True

        ContactsGridControl.Enabled = False
        ContactPrincipalControlToolStrip.Enabled = False
    End Sub

    ''' <summary>
    ''' Grid mode, the reverse of EnableContactEditingControl. Hiding the panel is also what lets
    ''' FormIsValid pass its first check.
    ''' </summary>
    Private Sub DisableContactEditingControl()
        ContactEditPanelControl.Enabled = False
        ContactEditPanelControl.Visible = False

        ContactsGridControl.Enabled = True
        ContactPrincipalControlToolStrip.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the contact name is required, and whitespace alone counts as empty. An exception gives
    ''' the default False after the message.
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
    ''' A ClientId of zero or less means the company has not been stored yet, so options that depend
    ''' on a saved company stop here with a message.
    ''' </summary>
    Private Function CompanyHasBeenSaved() As Boolean
        If ClientId <= 0 Then
            MessageBox.Show("Para utilizar esta opción debe primero guardar los datos generales de la empresa.")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns one line per hotel whose replication failed, for example "Hotel A" followed by a
    ''' line break. It returns an empty string when every hotel succeeds or no hotels are found, and
    ''' Nothing when an exception reaches the outer Catch.
    ''' </summary>
    Private Function ReplicateCompany() As String
        Dim strReturn As String = Nothing
        Try
            Dim hotelCompanyRelation As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo()
            hotelCompanyRelation.CompanyId = ClientId
            ' The relations for this company are fetched once before the loop. GetHotelRelation
            ' then finds each hotel's entry in this list without another query.
            Dim hotelRelations As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.FindBy(hotelCompanyRelation)

            Dim ToStringBuilder As New StringBuilder
            ' An empty CLS_HotelInfo is passed as the search criteria, and every hotel returned is
            ' replicated to.
            Dim Hoteles As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.FindBy(New CoreFoundation.CRM.EntityObjects.CLS_HotelInfo())
            If Hoteles IsNot Nothing AndAlso Hoteles.Count > 0 Then
                For Each Hotel As CoreFoundation.CRM.EntityObjects.CLS_HotelInfo In Hoteles
                    SetProgramMessage(String.Format("Replicando compañía en: {0}...", Hotel.Name))

                    'Obtengo la relación entre el hotel y la compañía actual
                    hotelCompanyRelation = GetHotelRelation(hotelRelations, Hotel.Id)

                    Dim ReplicaInfo As New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo
                    With ReplicaInfo
                        ' A stored relation with a positive Id and a non-empty code keeps the code
                        ' that the hotel already uses. Otherwise the company's own Clave is sent.
                        If hotelCompanyRelation IsNot Nothing AndAlso hotelCompanyRelation.Id > 0 AndAlso Not String.IsNullOrEmpty(hotelCompanyRelation.CompanyCode) Then
                            'Fijando la clave desde la relación
                            .CveCia = hotelCompanyRelation.CompanyCode
                        Else
                            'Fijar la clave propia de la compañía
                            .CveCia = ClaveTextEdit.Text
                        End If

                        .NomCia = NombreComercialTextEdit.Text
                        .TypTab = Hotel.StatType
                        .Ciudad = MunicipioTextEdit.Text
                        .CodPos = CodigoPostalFiscalTextEdit.Text
                        .Coloni = ColoniaFiscalTextEdit.Text

                        ' While the segment lookup shows its NullText, no segment is sent.
                        ' Otherwise the text before the first "-" is used: "CORP-Corporate" gives
                        ' "CORP".
                        If SegmentoLookUpEdit.Text <> SegmentoLookUpEdit.Properties.NullText Then
                            .CvSeme = Split(SegmentoLookUpEdit.Text, "-")(0)
                        End If
                        ' The three address parts are joined with single spaces: street "Main",
                        ' exterior "12", interior "B" gives "Main 12 B". An empty interior leaves
                        ' a trailing space.
                        .Direcc = String.Format("{0} {1} {2}", CalleTextEdit.Text, NoExteriorTextEdit.Text, NoInteriorTextEdit.Text)

                        .Email = EmailTextEdit.Text
                        .Estado = StateTextEdit.Text
                        .Pais = PaisFiscalTextEdit.Text
                        .Fax = FaxTextEdit.Text
                        .RazonS = RazonSocialTextEdit.Text
                        .RFC = RFCTextEdit.Text
                        .Telefo = TelefonoTextEdit.Text

                        ' The stored value is the combo index plus one: index 0 sends 1 and index
                        ' 1 sends 2. With no selection (-1), OriEmp is left unset.
                        If TipoComboBoxEdit.SelectedIndex >= 0 Then
                            .OriEmp = TipoComboBoxEdit.SelectedIndex + 1
                        End If

                        ' Rows.Count also counts rows marked deleted. The Select call with
                        ' CurrentRows leaves those out, so only contacts still present are copied.
                        If ContactDataset IsNot Nothing AndAlso ContactDataset.HeaderTable.Rows.Count > 0 Then
                            Dim arrRows() As DataRow = ContactDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            Dim i = 0
                            For Each drContact As DataRow In arrRows
                                ' The target has three contact slots, filled in current-row order.
                                ' A fourth or later contact is counted but not sent.
                                Select Case i
                                    Case 0
                                        .Conta1 = drContact("Name").ToString.Trim
                                        .PuesC1 = drContact("Position").ToString.Trim
                                        .Email1 = drContact("Email").ToString.Trim
                                        .TelC1 = drContact("Telephone").ToString.Trim
                                        .ExtC1 = drContact("Extension").ToString.Trim
                                    Case 1
                                        .Conta2 = drContact("Name").ToString.Trim
                                        .PuesC2 = drContact("Position").ToString.Trim
                                        .Email2 = drContact("Email").ToString.Trim
                                        .TelC2 = drContact("Telephone").ToString.Trim
                                        .ExtC2 = drContact("Extension").ToString.Trim
                                    Case 2
                                        .Conta3 = drContact("Name").ToString.Trim
                                        .PuesC3 = drContact("Position").ToString.Trim
                                        .Email3 = drContact("Email").ToString.Trim
                                        .TelC3 = drContact("Telephone").ToString.Trim
                                        .ExtC3 = drContact("Extension").ToString.Trim
                                End Select
                                i += 1
                            Next
                        End If
                    End With

                    Dim blnResult As Boolean = False
                    ' A failure inside one hotel's replication is swallowed and treated as False.
                    ' The loop then moves on to the next hotel, and this hotel is listed in the
                    ' result.
                    Try
                        blnResult = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.ReplicateCompany(Hotel, ReplicaInfo)
                    Catch ex As Exception
                    End Try

                    If blnResult Then
                        ' A relation is created only when none existed for this hotel, and it
                        ' stores the code just sent. Existing relations are never rewritten here,
                        ' even when the form's Clave has changed.
                        If hotelCompanyRelation Is Nothing AndAlso blnResult Then
                            hotelCompanyRelation = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo()
                            hotelCompanyRelation.CompanyCode = ReplicaInfo.CveCia
                            hotelCompanyRelation.CompanyId = ClientId
                            hotelCompanyRelation.HotelId = Hotel.Id

                            CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.Save(hotelCompanyRelation)
                        End If
                    Else
                        ' The failed hotel's name is added as one line of the returned text.
                        ToStringBuilder.AppendLine(String.Format("{0}", Hotel.Name))
                    End If

                Next
            End If

            strReturn = ToStringBuilder.ToString()
        Catch ex As Exception
            MessageBox.Show(String.Format("ReplicateCompany: {0}", ex.Message))
        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' Linear search that returns the first relation whose HotelId matches. It returns Nothing when
    ''' the list is Nothing, empty or has no match, and ReplicateCompany reads Nothing as no
    ''' relation yet.
    ''' </summary>
    Private Function GetHotelRelation(Relations As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo), HotelId As Integer) As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
        Dim Result As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo = Nothing
        Try
            If Relations IsNot Nothing AndAlso Relations.Count > 0 Then
                For Each objRelation In Relations
                    If objRelation.HotelId = HotelId Then
                        Result = objRelation
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetHotelRelation: {0}", ex.Message))
        End Try
        Return Result
    End Function

#End Region

End Class
