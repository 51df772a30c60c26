' Loads one company record into an editing form and keeps the form's controls tied to that
' record's header table and its contacts. BindControls builds the document from the
' "dbEmpresasENC" book and sets column defaults. It then either opens the record for ClientId or
' adds a blank row, binds each field control, fills every lookup with its list of choices, and
' loads the company's contacts into a grid with bound detail controls. EndControlEdit and
' EndControlCurrentEdit push values typed into the controls back into the bound rows, and
' CancelControlCurrentEdit and CancelEdit discard them. BindControls must run first, with ClientId
' already set, because the other methods do nothing useful on controls that have no bindings.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Partial Public Class xCRC150510

#Region " Methods "

#Region " Data Binding Methods "

    ''' <summary>
    ''' Links the operation selected to the form's controls.
    ''' </summary>
    Public Sub BindControls()

        ' Every step below shares this single handler, so a failure at any point stops the rest of
        ' the loading; bindings and lookups set up before the failure stay in place.
        Try


            ' SetProgramMessage is called before each slow step so the user can see which part of
            ' the loading is running.
            SetProgramMessage("Obteniendo los datos de la empresa...")

            ' The same book instance is used again further down to resolve the id of the contacts
            ' book.
            Dim eBook As New CLS_Book()

            'Primero obtenemos los datos del documento de la operación.
            ClientDocument = New CLS_Book_Document(eBook.GetBook(eBook.GetBookId("dbEmpresasENC")))

            ' Defaults are set before any row is added, so the blank row created for a new company
            ' starts with these values rather than DBNull.
            With ClientDocument.dtEnc

                'Primero predeterminamos los valores de los controles:
                .Columns("ParentId").DefaultValue = 0
                ' RFCType is bound to the combo's SelectedIndex, so -1 means no item is selected
                ' on a new record; 0 would select the first entry.
                .Columns("RFCType").DefaultValue = -1
                .Columns("IsActive").DefaultValue = 1
                ' The check-box columns get False so a new row holds a real Boolean and the bound
                ' CheckEdits start unchecked rather than binding to DBNull.
                .Columns("sehanhospedado").DefaultValue = False
                .Columns("tarifasactualizadas").DefaultValue = False
                .Columns("enviarfolletos").DefaultValue = False
                .Columns("rentansalones").DefaultValue = False
                .Columns("hanusadosalones").DefaultValue = False
                .Columns("enviarkitbanquetes").DefaultValue = False
                .Columns("conocemostodoscontactos").DefaultValue = False
                .Columns("vinieronarecorrido").DefaultValue = False

            End With

            'Revisamos si estamos cargando un documento específico o solo queremos el catálogo para revisión.
            If ClientId > 0 Then
                ' A positive ClientId selects an existing company record; this branch adds no row
                ' itself.
                ClientDocument.SetNumDocto(ClientId)
            Else
                If ClientDocument.dtEnc IsNot Nothing Then
                    ' With ClientId 0 or less the form works on one new blank row built from the
                    ' defaults above.
                    ClientDocument.dtEnc.Rows.Add(ClientDocument.dtEnc.NewRow)
                End If
            End If

            'Enlazamos los controles con la tabla de datos del encabezado del documento.
            If ClientDocument.dtEnc IsNot Nothing Then

                ' If no row is present, for example when no record matched ClientId, nothing is
                ' bound and no lookup lists are loaded.
                If ClientDocument.dtEnc.Rows.Count > 0 Then

                    SetProgramMessage("Ligando los controles a los datos...")

                    'Datos generales:
                    NombreComercialTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "nombrecomercial")
                    ' Every header control binds to the same dtEnc through the form's
                    ' BindingContext, so they share one binding manager and all show the same
                    ' current row. DataBindings.Add rejects a second binding to the same property,
                    ' so this method can only run once per form instance.
                    CalleyNumeroTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "calleynumero")
                    ColoniaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "colonia")
                    CiudadTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "ciudad")
                    ' Lookup editors bind EditValue, so the column stores the key (the
                    ' ValueMember) and not the text the user sees.
                    EstadoLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "estado")
                    PaisTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "pais")
                    TelefonoTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "telefono")
                    CodigoPostalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "codigopostal")
                    EmailTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "email")
                    FaxTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "fax")

                    'Datos generales centro:
                    ParentCompanyLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "ParentId")
                    ' The lookup bound just above to ParentId gets its choices further down from
                    ' the client help table. A new row starts with ParentId 0.
                    ClaveTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "Clave")
                    ' The column value is used as a position in the combo's item list, so the
                    ' stored number depends on the order of the items in the editor.
                    TipoComboBoxEdit.DataBindings.Add("SelectedIndex", ClientDocument.dtEnc, "RFCType")
                    RFCTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "rfc")
                    GiroLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "giro")
                    EjecutivaLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "ejecutiva")
                    ConvenioCentroLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "conveniocentro")
                    BeneficioCentroLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "beneficiocentro")
                    ConvenioValleLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "conveniovalle")
                    BeneficioValleLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "beneficiovalle")

                    'Datos fiscales:
                    RazonSocialTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "razonsocial")
                    CalleTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "calle")
                    NoExteriorTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "noexterior")
                    NoInteriorTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "nointerior")
                    ReferenciaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "referencia")
                    ColoniaFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "coloniafiscal")
                    LocalidadTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "localidad")
                    MunicipioTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "municipio")
                    EstadoFiscalLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "estadofiscal")
                    PaisFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "paisfiscal")
                    CodigoPostalFiscalTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "codigopostalfis")

                    'Datos del Servicio
                    SehanHospedadoCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "sehanhospedado")
                    ' These service fields are bound to Text even where they hold counts, so the
                    ' value entered is converted by the binding when it is written back to the
                    ' column.
                    TipoMovimientoLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "movimiento")
                    VecesalAnioTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "vecesalanio")
                    VecesalMesTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "vecesalmes")
                    PersonasTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "personas")
                    NochesEstanciaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "nochesestanciap")
                    CtosNochealMesTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "cuartosnochemes")
                    TarifasActualizadasCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "tarifasactualizadas")
                    EnviarFolletosCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "enviarfolletos")
                    RentanSalonesCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "rentansalones")
                    HanUsadoSalonesCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "hanusadosalones")
                    EnviarKitBanquetesCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "enviarkitbanquetes")
                    NoFolletosTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "NodeFolletos")
                    ConocemosTodosContactosCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "conocemostodoscontactos")
                    FaltaParaHospedarTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "quefaltaparahos")
                    CompetenciaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "competencia")
                    TarifaTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "tarifa")
                    VinieronRecorridoCheckEdit.DataBindings.Add("Checked", ClientDocument.dtEnc, "vinieronarecorrido")
                    QuienVinoTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "nombredequienvi")
                    PuestoQuienVinoTextEdit.DataBindings.Add("Text", ClientDocument.dtEnc, "puesto")
                    ' The date editor binds EditValue, so an empty editor and a DBNull column
                    ' correspond to each other instead of being forced to a date.
                    CuandoVinoDateEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "cuandovino")
                    QuienAtendioLookUpEdit.DataBindings.Add("EditValue", ClientDocument.dtEnc, "quienatendio")

                    SetProgramMessage("Obteniendo la ayuda de empresas padre...")

                    Dim eClients As New DefaultBooks.Client()
                    ' Each help table below is read by column position, not by name, so its column
                    ' order decides what is shown and what is stored.
                    Dim dtParentClient As DataTable = eClients.GetSimpleHelpTable

                    With ParentCompanyLookUpEdit.Properties

                        .DataSource = dtParentClient
                        ' Column 2 is displayed and column 0 is stored as ParentId. If the help
                        ' table had fewer than three columns, this indexing would throw and end
                        ' the load through the catch below.
                        .DisplayMember = dtParentClient.Columns(2).ColumnName
                        .ValueMember = dtParentClient.Columns(0).ColumnName

                    End With

                    '===============
                    SetProgramMessage("Obteniendo la tabla de ejecutivas...")

                    ' The executives' help table is read the same way as the client table: display
                    ' column 2, key column 0.
                    Dim eExecutives As New InternalBooks.CLS_PasswordsTable
                    Dim dtExecutives As DataTable = eExecutives.GetSimpleHelpTable

                    With EjecutivaLookUpEdit.Properties
                        .DataSource = dtExecutives
                        .DisplayMember = dtExecutives.Columns(2).ColumnName
                        .ValueMember = dtExecutives.Columns(0).ColumnName
                    End With

                    ' Copy duplicates the table's structure and rows, so QuienAtendioLookUpEdit
                    ' gets its own table instance rather than sharing dtExecutives with
                    ' EjecutivaLookUpEdit.
                    Dim dtCallCenters As DataTable = dtExecutives.Copy

                    With QuienAtendioLookUpEdit.Properties
                        .DataSource = dtCallCenters
                        .DisplayMember = dtCallCenters.Columns(2).ColumnName
                        .ValueMember = dtCallCenters.Columns(0).ColumnName
                    End With


                    '===============
                    SetProgramMessage("Obteniendo la tabla de giros disponibles...")
                    ' This help table is read from a static method, and it displays column 1
                    ' rather than 2.
                    Dim dtBusiness As DataTable = CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.GetSimpleHelpTable

                    With GiroLookUpEdit.Properties
                        .DataSource = dtBusiness
                        .DisplayMember = dtBusiness.Columns(1).ColumnName
                        .ValueMember = dtBusiness.Columns(0).ColumnName
                    End With

                    '===============
                    SetProgramMessage("Obteniendo la tabla de estados de la república disponibles...")
                    ' Only rows with num_doc > 0 are listed, sorted by name. Column 0 (cve_enc) is
                    ' the stored key and column 1 (estado) is the displayed text.
                    Dim strSQLSentence As String = "select cve_enc, estado from dbEstadoENC where num_doc > 0 order by estado;"
                    Dim dtStates As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    With EstadoLookUpEdit.Properties
                        .DataSource = dtStates
                        .DisplayMember = dtStates.Columns(1).ColumnName
                        .ValueMember = dtStates.Columns(0).ColumnName
                    End With

                    ' Both state lookups use the same dtStates instance, so one query serves the
                    ' general address and the fiscal address.
                    With EstadoFiscalLookUpEdit.Properties
                        .DataSource = dtStates
                        .DisplayMember = dtStates.Columns(1).ColumnName
                        .ValueMember = dtStates.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Obteniendo la tabla de tipo de movimiento de la empresa...")
                    ' The movement types are sorted by key, not by name, unlike the states above.
                    strSQLSentence = "select cve_enc, tipomovimiento from dbTipoMovimientoENC where num_doc > 0 order by cve_enc;"
                    Dim dtMovementType As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    With TipoMovimientoLookUpEdit.Properties
                        .DataSource = dtMovementType
                        .DisplayMember = dtMovementType.Columns(1).ColumnName
                        .ValueMember = dtMovementType.Columns(0).ColumnName
                    End With


                    SetProgramMessage("Obteniendo la tabla de tipo de convenios para centro...")
                    ' The third column joins two fields as its display text: a segmento "A" with
                    ' descripcion "Corporativo" shows "A - Corporativo" while cve_enc is what gets
                    ' stored. Here propiedad = 1 selects the agreements for the centre lookup.
                    strSQLSentence = "select cve_enc, segmento, segmento + ' - ' + descripcion as descripcion from dbConveniosENC where propiedad = 1 and num_doc > 0 order by segmento;"
                    Dim dtCenterAgreement As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    With ConvenioCentroLookUpEdit.Properties
                        .DataSource = dtCenterAgreement
                        ' Column 2 is the joined description built in the query, and column 0 is
                        ' the key stored in conveniocentro.
                        .DisplayMember = dtCenterAgreement.Columns(2).ColumnName
                        .ValueMember = dtCenterAgreement.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Obteniendo la tabla de tipo de beneficios para centro...")
                    ' Benefits follow the same pattern with clave in place of segmento, again
                    ' limited to propiedad = 1.
                    strSQLSentence = "select cve_enc, clave, clave + ' - ' + descripcion as descripcion from dbBeneficiosENC where propiedad = 1 and num_doc > 0 order by clave;"
                    Dim dtCenterBenefit As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)


                    With BeneficioCentroLookUpEdit.Properties
                        .DataSource = dtCenterBenefit
                        .DisplayMember = dtCenterBenefit.Columns(2).ColumnName
                        .ValueMember = dtCenterBenefit.Columns(0).ColumnName
                    End With
                    '===============
                    SetProgramMessage("Obteniendo la tabla de tipo de convenios para valle...")
                    ' The same agreements query as for the centre, but with propiedad = 2, fills
                    ' the valle lookup.
                    strSQLSentence = "select cve_enc, segmento, segmento + ' - ' + descripcion as descripcion from dbConveniosENC where propiedad = 2 and num_doc > 0 order by segmento;"
                    Dim dtValeAgreement As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    With ConvenioValleLookUpEdit.Properties
                        .DataSource = dtValeAgreement
                        .DisplayMember = dtValeAgreement.Columns(2).ColumnName
                        .ValueMember = dtValeAgreement.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Obteniendo la tabla de tipo de beneficios para valle...")
                    ' The valle benefits use the same query as the centre benefits, with propiedad
                    ' = 2.
                    strSQLSentence = "select cve_enc, clave, clave + ' - ' + descripcion as descripcion from dbBeneficiosENC where propiedad = 2 and num_doc > 0 order by clave;"
                    Dim dtValeBenefit As DataTable = SQLDisconectedSchema.ExecuteDatatable(strSQLSentence, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    With BeneficioValleLookUpEdit.Properties
                        .DataSource = dtValeBenefit
                        .DisplayMember = dtValeBenefit.Columns(2).ColumnName
                        .ValueMember = dtValeBenefit.Columns(0).ColumnName
                    End With

                    'CONTACTOS
                    '=====================================================================================================
                    SetProgramMessage("Cargando los contactos de esta empresa...")

                    ' The contacts are filtered by the text "empresa = {ClientId}", so a new
                    ' company (ClientId 0) loads with the filter "empresa = 0".
                    ContactDataset = New CLS_BookDataset(eBook.GetBookId("dbContactosENC"), String.Format("empresa = {0}", ClientId))
                    ' The grid and the detail editors below both use HeaderTable under the same
                    ' BindingContext, so moving through the grid changes the contact the editors
                    ' show.
                    ContactsGridControl.DataSource = ContactDataset.HeaderTable

                    With ContactDataset.HeaderTable
                        ' New contact rows default to the current ClientId, so contacts added here
                        ' are linked to the company being edited. For a new company that value is
                        ' 0.
                        .Columns("Empresa").DefaultValue = ClientId
                        .Columns("esquiendecide").DefaultValue = False
                    End With

                    ' The detail editors are bound after the grid's data source is set. They
                    ' follow the grid's current row rather than a fixed contact.
                    ContactNameTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "nombre")
                    ContactPositionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "puesto")
                    ContactEmailTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "email")
                    ContactPhoneTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "telefono")
                    ContactExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "extension")
                    ContactFaxTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "fax")
                    ContactFaxExtensionTextEdit.DataBindings.Add("Text", ContactDataset.HeaderTable, "extensionfax")
                    IsWhoDecidesCheckEdit.DataBindings.Add("Checked", ContactDataset.HeaderTable, "esquiendecide")


                    ' Contact editing starts off disabled once the bindings exist.
                    DisableContactEditingControl()

                End If

            End If

        Catch ex As Exception
            ' Any exception is shown with the method name as a prefix and is not rethrown, so the
            ' caller carries on with a form that may be only partly bound.
            MessageBox.Show("BindControls: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Ends the current edit through each bound header control in turn, so values still held in the
    ''' editors are written to the current dtEnc row before it is read or saved.
    ''' </summary>
    Private Sub EndControlEdit()

        EndControlCurrentEdit(NombreComercialTextEdit, "Text")
        EndControlCurrentEdit(CalleyNumeroTextEdit, "Text")
        EndControlCurrentEdit(ColoniaTextEdit, "Text")
        EndControlCurrentEdit(CiudadTextEdit, "Text")
        EndControlCurrentEdit(EstadoLookUpEdit, "EditValue")
        EndControlCurrentEdit(PaisTextEdit, "Text")
        EndControlCurrentEdit(TelefonoTextEdit, "Text")
        EndControlCurrentEdit(CodigoPostalTextEdit, "Text")
        EndControlCurrentEdit(EmailTextEdit, "Text")
        EndControlCurrentEdit(FaxTextEdit, "Text")

        'Datos generales centro:
        EndControlCurrentEdit(ParentCompanyLookUpEdit, "EditValue")
        EndControlCurrentEdit(ClaveTextEdit, "Text")
        EndControlCurrentEdit(TipoComboBoxEdit, "SelectedIndex")
        EndControlCurrentEdit(RFCTextEdit, "Text")
        EndControlCurrentEdit(GiroLookUpEdit, "EditValue")
        EndControlCurrentEdit(EjecutivaLookUpEdit, "EditValue")
        EndControlCurrentEdit(ConvenioCentroLookUpEdit, "EditValue")
        EndControlCurrentEdit(BeneficioCentroLookUpEdit, "EditValue")
        EndControlCurrentEdit(ConvenioValleLookUpEdit, "EditValue")
        EndControlCurrentEdit(BeneficioValleLookUpEdit, "EditValue")

        'Datos fiscales:
        EndControlCurrentEdit(RazonSocialTextEdit, "Text")
        EndControlCurrentEdit(CalleTextEdit, "Text")
        EndControlCurrentEdit(NoExteriorTextEdit, "Text")
        EndControlCurrentEdit(NoInteriorTextEdit, "Text")
        EndControlCurrentEdit(ReferenciaTextEdit, "Text")
        EndControlCurrentEdit(ColoniaTextEdit, "Text")
        EndControlCurrentEdit(LocalidadTextEdit, "Text")
        EndControlCurrentEdit(MunicipioTextEdit, "Text")
        EndControlCurrentEdit(EstadoLookUpEdit, "EditValue")
        EndControlCurrentEdit(PaisTextEdit, "Text")
        EndControlCurrentEdit(CodigoPostalFiscalTextEdit, "Text")

        'Datos del Servicio
        EndControlCurrentEdit(SehanHospedadoCheckEdit, "Checked")
        EndControlCurrentEdit(TipoMovimientoLookUpEdit, "EditValue")
        EndControlCurrentEdit(VecesalAnioTextEdit, "Text")
        EndControlCurrentEdit(VecesalMesTextEdit, "Text")
        EndControlCurrentEdit(PersonasTextEdit, "Text")
        EndControlCurrentEdit(NochesEstanciaTextEdit, "Text")
        EndControlCurrentEdit(CtosNochealMesTextEdit, "Text")
        EndControlCurrentEdit(TarifasActualizadasCheckEdit, "Checked")
        EndControlCurrentEdit(EnviarFolletosCheckEdit, "Checked")
        EndControlCurrentEdit(RentanSalonesCheckEdit, "Checked")
        EndControlCurrentEdit(HanUsadoSalonesCheckEdit, "Checked")
        EndControlCurrentEdit(EnviarKitBanquetesCheckEdit, "Checked")
        EndControlCurrentEdit(NoFolletosTextEdit, "Text")
        EndControlCurrentEdit(ConocemosTodosContactosCheckEdit, "Checked")
        EndControlCurrentEdit(FaltaParaHospedarTextEdit, "Text")
        EndControlCurrentEdit(CompetenciaTextEdit, "Text")
        EndControlCurrentEdit(TarifaTextEdit, "Text")
        EndControlCurrentEdit(VinieronRecorridoCheckEdit, "Checked")
        EndControlCurrentEdit(QuienVinoTextEdit, "Text")
        EndControlCurrentEdit(PuestoQuienVinoTextEdit, "Text")
        EndControlCurrentEdit(CuandoVinoDateEdit, "EditValue")
        EndControlCurrentEdit(QuienAtendioLookUpEdit, "EditValue")

    End Sub

    Private Sub EndControlCurrentEdit(ByVal Sender As System.Windows.Forms.Control, ByVal PropertyName As String)

        Try

            ' A control with no bindings, for example when BindControls stopped early, is skipped
            ' without error.
            If Sender.DataBindings.Count > 0 Then

                If Sender.DataBindings.Item(PropertyName).BindingManagerBase IsNot Nothing Then

                    ' For a CurrencyManager, EndCurrentEdit first pulls the control values into
                    ' the current item and then commits that item's edit. Because the header
                    ' controls share one manager, each call acts on the whole current row.
                    Sender.DataBindings.Item(PropertyName).BindingManagerBase.EndCurrentEdit()

                End If

            End If

        Catch ex As Exception
            ' Errors are shown rather than rethrown, so EndControlEdit continues with the next
            ' control after a failure.
            MessageBox.Show("EndControlCurrentEdit: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The mirror of EndControlCurrentEdit: the same guards, but the manager drops the pending
    ''' changes to the current row instead of committing them.
    ''' </summary>
    Private Sub CancelControlCurrentEdit(ByVal Sender As System.Windows.Forms.Control, ByVal PropertyName As String)

        Try

            If Sender.DataBindings.Count > 0 Then

                If Sender.DataBindings.Item(PropertyName).BindingManagerBase IsNot Nothing Then

                    ' CancelCurrentEdit undoes the pending changes to the current row since its
                    ' last committed edit, and the bound controls are refreshed from the restored
                    ' values.
                    Sender.DataBindings.Item(PropertyName).BindingManagerBase.CancelCurrentEdit()

                End If

            End If

        Catch ex As Exception
            MessageBox.Show("EndControlCurrentEdit: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Works through NombreComercialTextEdit's binding manager only; the other header controls are
    ''' bound to dtEnc as well, and CancelCurrentEdit discards the pending edit of the current row
    ''' rather than committing it.
    ''' </summary>
    Private Sub CancelEdit()

        ' Without this guard the indexer would be called on a control that was never bound.
        If NombreComercialTextEdit.DataBindings.Count > 0 Then
            NombreComercialTextEdit.DataBindings.Item("Text").BindingManagerBase.CancelCurrentEdit()
        End If

    End Sub

#End Region

#End Region

End Class
