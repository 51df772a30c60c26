''' <summary>
''' Loads one client record by ClientId from the "eClient" book and copies its header columns into
''' private string fields. It then loads any lookup tables the caller left empty, loads the client's
''' contacts, and sends a company record built from those fields to each hotel returned by an
''' unfiltered hotel lookup. The caller sets ClientId and may preset the lookup tables before
''' calling GetValores, the only public method. GetValores calls ReplicateCompany, which calls
''' GetHotelRelation and ValidaClave. The v* fields filled by GetValores are shared state:
''' ReplicateCompany reads them, and ValidaClave compares its result against vClave. Hotels that
''' could not be updated are reported by name in one message box.
''' </summary>
Public Class Replicacion

    ''' <summary>
    ''' Key of the client being replicated. It selects the header record through SetNumDocto,
    ''' filters the contact rows, keys the hotel relations, and is the upper bound of the
    ''' duplicate-key check in ValidaClave.
    ''' </summary>
    Public Property ClientId() As Integer
        Get
            Return m_ClientId
        End Get
        Set(value As Integer)
            m_ClientId = value
        End Set
    End Property
    Private m_ClientId As Integer
    ''' <summary>
    ''' This and the other dt* lookup tables may be preset by the caller. GetValores loads one
    ''' itself only when it is Nothing or has no rows.
    ''' </summary>
    Public Property dtCoreBusiness() As DataTable
        Get
            Return m_dtCoreBusiness
        End Get
        Set(value As DataTable)
            m_dtCoreBusiness = value
        End Set
    End Property
    Private m_dtCoreBusiness As DataTable
    Public Property dtCountry() As DataTable
        Get
            Return m_dtCountry
        End Get
        Set(value As DataTable)
            m_dtCountry = value
        End Set
    End Property
    Private m_dtCountry As DataTable
    Public Property dtState() As DataTable
        Get
            Return m_dtState
        End Get
        Set(value As DataTable)
            m_dtState = value
        End Set
    End Property
    Private m_dtState As DataTable
    Public Property dtExecutives() As DataTable
        Get
            Return m_dtExecutives
        End Get
        Set(value As DataTable)
            m_dtExecutives = value
        End Set
    End Property
    Private m_dtExecutives As DataTable
    Public Property dtMarketSegment() As DataTable
        Get
            Return m_dtMarketSegment
        End Get
        Set(value As DataTable)
            m_dtMarketSegment = value
        End Set
    End Property
    Private m_dtMarketSegment As DataTable
    Public Property dtStatus() As DataTable
        Get
            Return m_dtStatus
        End Get
        Set(value As DataTable)
            m_dtStatus = value
        End Set
    End Property
    Private m_dtStatus As DataTable
    Public Property AdditionalBooks() As List(Of CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo)
        Get
            Return m_AdditionalBooks
        End Get
        Set(value As List(Of CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo))
            m_AdditionalBooks = value
        End Set
    End Property
    Private m_AdditionalBooks As List(Of CoreFoundation.CRM.EntityObjects.CLS_CustomerAdditionalInfo)
    ''' <summary>
    ''' Holds the client's header table, dtEnc. Every v* field is read from row 0 of it.
    ''' </summary>
    Private ClientDocument As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    Private SegmentDocument As CoreFoundation.CRM.EntityObjects.CLS_MarketSegmentInfo
    ''' <summary>
    ''' Contact rows for ClientId. ReplicateCompany copies up to the first three current rows into
    ''' the numbered contact fields of each hotel record.
    ''' </summary>
    Private ContactDataset As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private bContactNewRow As Boolean = False
    Private CRMGeneralConfig As CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo
    Private RPGeneralConfig As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    Private WelraviaGeneralConfig As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo
    ''' <summary>
    ''' This entity, its result list and the business object are reused on every hotel iteration to
    ''' turn vSegmento into a segment code.
    ''' </summary>
    Private entSegmento As New CoreFoundation.CRM.EntityObjects.CLS_MarketSegmentInfo
    Private lentSegmento As List(Of CoreFoundation.CRM.EntityObjects.CLS_MarketSegmentInfo)
    Private SegmentBAL As New CoreFoundation.CRM.BusinessLayer.CLS_MarketSegmentBAL
    Private ContractEmailTemplate As Integer = 1
    Private ContractReport As Integer = 11

    ''' <summary>
    ''' Starts as an empty string so ReplicateCompany can test it against "" and substitute "Sin
    ''' Definir". The other v* fields stay Nothing whenever their column is DBNull.
    ''' </summary>
    Private vNombreComercial As String = ""
    Private vTelefono As String
    Private vEmail As String
    Private vFax As String
    Private vClave As String
    Private vParentCompany As String
    Private vTipo As String
    Private vGiro As String
    Private vExecutive As String
    Private vSegmento As String
    Private vStatus As String
    Private vRFC As String
    Private vCountry As String
    Private vState As String
    Private vRazonSocial As String
    Private vCalle As String
    Private vNoExterior As String
    Private vNoInterior As String
    Private vReferencia As String
    Private vColonia As String
    Private vLocalidad As String
    Private vMunicipio As String
    Private vStateFiscal As String
    Private vPaisFiscal As String
    Private vCodigoPostalFiscal As String
    Private vContactName As String
    Private vContactPosition As String
    Private vContactEmail As String
    Private vContactPhone As String
    Private vContactExtension As String
    Private vContactFax As String
    Private vContactFaxExtension As String
    Private vContactIsWhoDecides As Boolean
    ''' <summary>
    ''' Obtenemos los datos que nos interesan repicar
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GetValores()
        Dim HelpTable As DataTable

        ClientDocument = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("eClient"))

        ' DataColumn.DefaultValue only affects rows added afterwards, so these defaults are set
        ' before SetNumDocto is called.
        ClientDocument.dtEnc.Columns("ParentId").DefaultValue = 0
        ClientDocument.dtEnc.Columns("RFCType").DefaultValue = -1
        ClientDocument.dtEnc.Columns("IsActive").DefaultValue = 1
        ClientDocument.SetNumDocto(ClientId)

        ' If no header row exists, the method does nothing else: no lookup tables are loaded,
        ' nothing is replicated and no message is shown.
        If (ClientDocument.dtEnc IsNot Nothing) AndAlso (ClientDocument.dtEnc.Rows.Count > 0) Then


            ' Each column is copied only when it is not DBNull, through an implicit conversion to
            ' String. A field therefore keeps its earlier value, which is Nothing on a fresh
            ' instance, when the column is null.
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("NombreComercial")) Then vNombreComercial = ClientDocument.dtEnc.Rows(0).Item("NombreComercial")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Telefono")) Then vTelefono = ClientDocument.dtEnc.Rows(0).Item("Telefono")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Email")) Then vEmail = ClientDocument.dtEnc.Rows(0).Item("Email")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Fax")) Then vFax = ClientDocument.dtEnc.Rows(0).Item("Fax")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Clave")) Then vClave = ClientDocument.dtEnc.Rows(0).Item("Clave")

            ' The id columns are stored as text. Later code compares vTipo with "0" and "1" and
            ' converts vSegmento back with Convert.ToInt32.
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("ParentId")) Then vParentCompany = ClientDocument.dtEnc.Rows(0).Item("ParentId")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("RFCType")) Then vTipo = ClientDocument.dtEnc.Rows(0).Item("RFCType")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("CoreBusinessId")) Then vGiro = ClientDocument.dtEnc.Rows(0).Item("CoreBusinessId")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("ExecutiveId")) Then vExecutive = ClientDocument.dtEnc.Rows(0).Item("ExecutiveId")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("MarketSegmentId")) Then vSegmento = ClientDocument.dtEnc.Rows(0).Item("MarketSegmentId")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("StatusId")) Then vStatus = ClientDocument.dtEnc.Rows(0).Item("StatusId")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("RFC")) Then vRFC = ClientDocument.dtEnc.Rows(0).Item("RFC")

            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("IdPais")) Then vCountry = ClientDocument.dtEnc.Rows(0).Item("IdPais")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("IdEstado")) Then vState = ClientDocument.dtEnc.Rows(0).Item("IdEstado")

            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("RazonSocial")) Then vRazonSocial = ClientDocument.dtEnc.Rows(0).Item("RazonSocial")

            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Calle")) Then vCalle = ClientDocument.dtEnc.Rows(0).Item("Calle")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("NoExterior")) Then vNoExterior = ClientDocument.dtEnc.Rows(0).Item("NoExterior")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("NoInterior")) Then vNoInterior = ClientDocument.dtEnc.Rows(0).Item("NoInterior")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Referencia")) Then vReferencia = ClientDocument.dtEnc.Rows(0).Item("Referencia")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Colonia")) Then vColonia = ClientDocument.dtEnc.Rows(0).Item("Colonia")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Localidad")) Then vLocalidad = ClientDocument.dtEnc.Rows(0).Item("Localidad")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Municipio")) Then vMunicipio = ClientDocument.dtEnc.Rows(0).Item("Municipio")


            ' These fiscal address values come from the text columns Pais and Estado, not from the
            ' IdPais and IdEstado ids read above. They become the Pais and Estado fields of each
            ' hotel record.
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Pais")) Then vPaisFiscal = ClientDocument.dtEnc.Rows(0).Item("Pais")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("Estado")) Then vStateFiscal = ClientDocument.dtEnc.Rows(0).Item("Estado")
            If Not IsDBNull(ClientDocument.dtEnc.Rows(0).Item("CodigoPostal")) Then vCodigoPostalFiscal = ClientDocument.dtEnc.Rows(0).Item("CodigoPostal")


            Dim ClientBAL As New CoreFoundation.eBook.BusinessLayer.DefaultBooks.Client()
            HelpTable = ClientBAL.GetSimpleHelpTable()

            ' A table the caller has already filled is kept. Repeated calls on the same instance
            ' therefore query each lookup only once.
            If dtExecutives Is Nothing OrElse dtExecutives.Rows.Count <= 0 Then
                Dim PasswordBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasswordsTable()
                dtExecutives = PasswordBAL.GetSimpleHelpTable()
            End If

            If dtCoreBusiness Is Nothing OrElse dtCoreBusiness.Rows.Count <= 0 Then dtCoreBusiness = CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.GetSimpleHelpTable()
            If dtMarketSegment Is Nothing OrElse dtMarketSegment.Rows.Count <= 0 Then dtMarketSegment =
                CoreFoundation.CRM.BusinessLayer.CLS_MarketSegmentBAL.GetSimpleHelpTable()
            If dtCountry Is Nothing OrElse dtCountry.Rows.Count <= 0 Then dtCountry = CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country.GetSimpleHelpTable()
            If dtState Is Nothing OrElse dtState.Rows.Count <= 0 Then dtState = CoreFoundation.eBook.BusinessLayer.DefaultBooks.State.GetSimpleHelpTable()

            If dtStatus Is Nothing OrElse dtStatus.Rows.Count <= 0 Then dtStatus =
                CoreFoundation.CRM.BusinessLayer.CLS_StatusBAL.GetSimpleHelpTable()

            ' The filter expands to, for example, "ClientId = 42" when ClientId is 42. The
            ' defaults that follow make any new contact row carry that client and start with
            ' IsWhoDecides False.
            ContactDataset = New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("eEndUser", String.Format("{0} = {1}", "ClientId", ClientId))
            ContactDataset.HeaderTable.Columns("ClientId").DefaultValue = ClientId
            ContactDataset.HeaderTable.Columns("IsWhoDecides").DefaultValue = False

            ' The result is the failed hotel names, one per line. It is empty when every hotel
            ' succeeded and Nothing when ReplicateCompany caught an error and showed its own
            ' message. IsNullOrEmpty covers both, so a second box appears only for real failures.
            Dim FailedHotels As String = ReplicateCompany()
            If Not String.IsNullOrEmpty(FailedHotels) Then
                MessageBox.Show($"No se pudo replicar la compañía en los siguientes hoteles:{Environment.NewLine}{FailedHotels}")
            End If


        End If

    End Sub

    ''' <summary>
    ''' Replica la compania a todos los hoteles
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ReplicateCompany() As String
        ' This is reset to False before each hotel is attempted, so a failure on one hotel never
        ' carries a success flag from the previous one.
        Dim lresult As Boolean
        ' It stays Nothing unless the whole hotel loop completes and reaches the Builder.ToString
        ' assignment.
        Dim lres As String = Nothing
        Dim CompanyRelation As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
        Dim CompanyInfo As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo
        ' This text is only used by the outer error message. It holds the description of the last
        ' hotel record built, so the message shows which hotel was being processed.
        Dim Queryx As String = ""
        Try
            'Obtenemos la relaciones para esta companía.
            CompanyRelation = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
            CompanyRelation.CompanyId = Me.ClientId

            ' The existing relations are fetched once. Each hotel is then matched in memory
            ' through GetHotelRelation rather than queried again.
            Dim CompanyRelationList As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.FindBy(CompanyRelation)
            Dim Builder As New System.Text.StringBuilder
            Dim HotelList As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelInfo) = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.FindBy(New CoreFoundation.CRM.EntityObjects.CLS_HotelInfo)
            If (HotelList IsNot Nothing) AndAlso (HotelList.Count > 0) Then
                For Each cHotel As CoreFoundation.CRM.EntityObjects.CLS_HotelInfo In HotelList
                    ' This returns Nothing when the hotel has no relation yet. That Nothing later
                    ' decides between creating a relation and updating it.
                    CompanyRelation = Me.GetHotelRelation(CompanyRelationList, cHotel.Id)
                    ' A fresh record is built for every hotel, so contact fields filled for one
                    ' hotel cannot leak into the next.
                    CompanyInfo = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyInfo
                    With CompanyInfo
                        .CveCia = Me.vClave

                        'Validamos que este lleno
                        If Me.vNombreComercial = "" Then Me.vNombreComercial = "Sin Definir"

                        .NomCia = Me.vNombreComercial
                        .TypTab = cHotel.StatType
                        .Ciudad = Me.vMunicipio
                        .CodPos = Me.vCodigoPostalFiscal
                        .Coloni = Me.vColonia
                        ' vSegmento is Nothing when MarketSegmentId was DBNull, and CvSeme is then
                        ' left unset. Otherwise the segment is looked up again for each hotel and
                        ' the code of the first match is used.
                        If Me.vSegmento IsNot Nothing Then

                            entSegmento.Id = Convert.ToInt32(Me.vSegmento)
                            lentSegmento = SegmentBAL.FindBy(entSegmento)
                            .CvSeme = lentSegmento(0).Code
                        End If
                        ' Nothing values interpolate as empty text. For example, Calle "Reforma",
                        ' NoExterior "10" and a null NoInterior give "Reforma 10 " with a trailing
                        ' space.
                        .Direcc = $"{vCalle} {vNoExterior} {vNoInterior}"
                        .Email = vEmail
                        .Estado = vStateFiscal
                        .Pais = vPaisFiscal

                        .Fax = vFax
                        .RazonS = vRazonSocial
                        .RFC = vRFC
                        .Telefo = vTelefono

                        ' vTipo comes from RFCType, whose default for new rows is -1. Any value
                        ' other than "0" or "1" leaves OriEmp at whatever the new record holds.
                        If vTipo = "0" Then
                            .OriEmp = 1
                        End If

                        If vTipo = "1" Then
                            .OriEmp = 2
                        End If

                        If ContactDataset IsNot Nothing Then
                            If ContactDataset.HeaderTable.Rows.Count > 0 Then
                                ' CurrentRows leaves out deleted rows. The rows keep table order,
                                ' so the first three fill contacts 1 to 3, and Index keeps
                                ' counting past 2 while the extra rows are ignored.
                                Dim ItemRows() As DataRow = ContactDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                                Dim Index As Integer = 0
                                For Each ItemRow As DataRow In ItemRows
                                    Select Case Index
                                        Case 0
                                            .Conta1 = ItemRow.Item("Name").ToString.Trim
                                            .PuesC1 = ItemRow.Item("Position").ToString.Trim
                                            .Email1 = ItemRow.Item("Email").ToString.Trim
                                            .TelC1 = ItemRow.Item("Telephone").ToString.Trim
                                            .ExtC1 = ItemRow.Item("Extension").ToString.Trim

                                        Case 1
                                            .Conta2 = ItemRow.Item("Name").ToString.Trim
                                            .PuesC2 = ItemRow.Item("Position").ToString.Trim
                                            .Email2 = ItemRow.Item("Email").ToString.Trim
                                            .TelC2 = ItemRow.Item("Telephone").ToString.Trim
                                            .ExtC2 = ItemRow.Item("Extension").ToString.Trim

                                        Case 2
                                            .Conta3 = ItemRow.Item("Name").ToString.Trim
                                            .PuesC3 = ItemRow.Item("Position").ToString.Trim
                                            .Email3 = ItemRow.Item("Email").ToString.Trim
                                            .TelC3 = ItemRow.Item("Telephone").ToString.Trim
                                            .ExtC3 = ItemRow.Item("Extension").ToString.Trim

                                    End Select
                                    Index = Index + 1
                                Next
                            End If
                        End If
                    End With
                    ' The text is built before ValidaClave runs, so it shows the key as read from
                    ' the client record rather than the adjusted one.
                    Queryx = "Hotel: " + cHotel.Id.ToString + "Nombre: " + cHotel.Name.ToString + "\t Compania:\t Ciudad" + CompanyInfo.Ciudad +
                        "\nCodigo Postal: " + CompanyInfo.CodPos +
                        "\n Colonia: " + CompanyInfo.Coloni +
                        "\nContacto1: " + CompanyInfo.Conta1 +
                        "\nContacto2: " + CompanyInfo.Conta2 +
                        "\nContacto3: " + CompanyInfo.Conta3 +
                        "\nCVECIA: " + CompanyInfo.CveCia +
                        "\nCvSeme: " + CompanyInfo.CvSeme +
                        "\nDireccion: " + CompanyInfo.Direcc +
                        "\nEmail: " + CompanyInfo.Email +
                        "\nEmail1: " + CompanyInfo.Email1 +
                        "\nEmail2: " + CompanyInfo.Email2 +
                        "\nEmail3: " + CompanyInfo.Email3 +
                        "\nEstado: " + CompanyInfo.Estado +
                        "\nExtC1" + CompanyInfo.ExtC1 +
                        "\nExtC2" + CompanyInfo.ExtC2 +
                        "\nExtC3" + CompanyInfo.ExtC3 +
                        "\nFax: " + CompanyInfo.Fax +
                        "\nFolCed: " + CompanyInfo.FolCed +
                        "\NomCia: " + CompanyInfo.NomCia +
                        "\nOriEmp: " + CStr(CompanyInfo.OriEmp) +
                        "\nOtro19: " + CompanyInfo.Otro19 +
                        "\nOtro20: " + CompanyInfo.Otro20 +
                        "\nPais: " + CompanyInfo.Pais +
                        "\nPuesto1: " + CompanyInfo.PuesC1 +
                        "\nPuesto2: " + CompanyInfo.PuesC2 +
                        "\nPuesto3: " + CompanyInfo.PuesC3 +
                        "\nRazon Social: " + CompanyInfo.RazonS +
                        "\nRFC: " + CompanyInfo.RFC +
                        "\nTel1: " + CompanyInfo.TelC1 +
                        "\nTel2: " + CompanyInfo.TelC2 +
                        "\nTel3: " + CompanyInfo.TelC3 + "\nTelefono" + CompanyInfo.Telefo + "\nTypTab: " + CStr(CompanyInfo.TypTab)

                    lresult = False
                    Try
                        ' Every hotel starts again from vClave, so the duplicate check and any
                        ' write-back in ValidaClave repeat once per hotel.
                        CompanyInfo.CveCia = ValidaClave(CompanyInfo.CveCia, ClientId)
                        ' Any exception from the key check or the hotel call is swallowed here.
                        ' lresult then stays False and the hotel is listed as failed instead of
                        ' stopping the loop.
                        lresult = CoreFoundation.CRM.BusinessLayer.CLS_HotelBAL.ReplicateCompany(cHotel, CompanyInfo)
                    Catch ex As Exception
                    End Try

                    'Comparamos que la relación exista; si no existe, se crea, en la afirmativa, se procede a actualizar los datos.
                    If lresult Then
                        ' With no matching relation, a new one is saved with the key actually
                        ' sent. An existing relation is saved again only when its stored code
                        ' differs from that key.
                        If CompanyRelation Is Nothing AndAlso lresult Then
                            CompanyRelation = New CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
                            CompanyRelation.CompanyCode = CompanyInfo.CveCia
                            CompanyRelation.CompanyId = ClientId
                            CompanyRelation.HotelId = cHotel.Id
                            CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.Save(CompanyRelation)
                        Else
                            If CompanyRelation.CompanyCode <> CompanyInfo.CveCia Then
                                CompanyRelation.CompanyCode = CompanyInfo.CveCia
                                CompanyRelation.CompanyId = ClientId
                                CompanyRelation.HotelId = cHotel.Id
                                CoreFoundation.CRM.BusinessLayer.CLS_HotelCompanyRelationBAL.Save(CompanyRelation)
                            End If
                        End If
                    Else
                        ' Only failed hotels are recorded. Their names become the list that
                        ' GetValores shows.
                        Builder.AppendLine($"{cHotel.Name}")
                    End If
                Next
            End If
            lres = Builder.ToString
        Catch ex As Exception
            MessageBox.Show($"ReplicateCompany: {ex.Message}. Error en cadena: {Queryx}")
        End Try
        Return lres
    End Function

    ''' <summary>
    ''' Retorna la relación de la compañía con el hotel indicado.
    ''' </summary>
    ''' <param name="Relations"></param>
    ''' <param name="HotelId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHotelRelation(Relations As List(Of CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo), HotelId As Integer) As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo
        ' The search is linear and the first relation whose HotelId matches wins. The result is
        ' Nothing when the list is Nothing, empty or has no match.
        Dim Relation As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo = Nothing
        Try
            If (Relations IsNot Nothing) AndAlso (Relations.Count > 0) Then
                For Each cRelation As CoreFoundation.CRM.EntityObjects.CLS_HotelCompanyRelationInfo In Relations
                    If cRelation.HotelId = HotelId Then
                        Relation = cRelation
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show($"GetHotelRelation: {ex.Message}")
        End Try
        Return Relation
    End Function

    ''' <summary>
    ''' Makes the client key unique among client records with num_doc above 0 and below Id, so
    ''' lower-numbered clients keep their key and this one moves. The key is advanced with
    ''' GetNextCode36 until no earlier record uses it. When the final key differs from vClave, it is
    ''' written to this client's record and the shared next-code counter may be advanced.
    ''' </summary>
    Private Function ValidaClave(CveCia As String, Id As Integer) As String
        Dim result As String = CveCia
        Dim squery As String

        Dim csBook As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim cEbook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = csBook.GetBook("eClient")


        'Obtenemos los datos de configuración
        Dim CRMGeneralConfig As CoreFoundation.CRM.EntityObjects.CLS_GeneralConfigInfo
        ' The configuration is read on every call, so the ClientNextCode comparison below uses the
        ' stored value, not a copy held by the instance.
        CRMGeneralConfig = CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.GetEntityObject

        'Realizamos la validación de las claves, y automatizamos el proceso para evitar 
        'claves duplicadas.
        Do While True
            ' Apostrophes are doubled for the SQL literal and Nothing becomes an empty key. For
            ' example, O'Neil becomes O''Neil. This is recomputed each pass, so the update below
            ' writes the final key.
            Dim sClave As String = If(result, "").Replace("'", "''")
            ' For Id 120, only records 1 through 119 are counted. The client's own row and later
            ' rows never force a change.
            squery = $"select count(num_doc) from {cEbook.HeaderTableName} where (num_doc > 0  and num_doc < {Id.ToString}) and clave = '{sClave}'"
            Dim cant As Integer = EVRERA.DataAccess.SqlHelper.ExecuteScalar(squery, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            If cant > 0 Then
                ' The loop runs again with the next code and stops at the first code that no
                ' earlier record holds.
                result = EVRERA.BusinessLayer.CLS_AlphaNumericCodes.GetNextCode36(result)
            Else
                ' The comparison is against the key read from the record, not against the CveCia
                ' argument. An unchanged key causes no write and leaves the counter alone.
                If vClave <> result Then
                    squery = $"update {cEbook.HeaderTableName} set clave = '{sClave}' where num_doc = {Id.ToString}"
                    EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(squery, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                    ' The counter is moved one step past the assigned code only when that is ahead
                    ' of its current value, so it never goes back to codes already handed out.
                    Dim sNextCode As String = EVRERA.BusinessLayer.CLS_AlphaNumericCodes.GetNextCode36(result)
                    ' CompareCode36 returns a positive value only when sNextCode is the larger
                    ' code, so the counter only ever moves forward.
                    If CompareCode36(sNextCode, CRMGeneralConfig.ClientNextCode) > 0 Then
                        CRMGeneralConfig.ClientNextCode = sNextCode
                        CoreFoundation.CRM.BusinessLayer.CLS_GeneralConfigBAL.Save(CRMGeneralConfig)
                    End If
                End If
                Exit Do
            End If
        Loop

        Return result
    End Function

    ''' <summary>
    ''' Orders two codes by value. After leading zeros are stripped, a longer code is the larger
    ''' one. Codes of equal length compare ordinally in upper case, and since digits sort before
    ''' letters in ordinal order, "Z" ranks above "9".
    ''' </summary>
    Private Function CompareCode36(a As String, b As String) As Integer
        ' Leading zeros carry no value, so "0014" and "14" compare as the same code.
        a = If(a, "").Trim.ToUpperInvariant.TrimStart("0"c)
        ' Nothing, blank and all-zero codes all become an empty string, which ranks below any code
        ' that has a nonzero character.
        b = If(b, "").Trim.ToUpperInvariant.TrimStart("0"c)
        ' For example, "00Z" against "10" becomes "Z" against "10". The lengths 1 and 2 differ, so
        ' the result is negative and "10" is the larger code.
        If a.Length <> b.Length Then Return a.Length.CompareTo(b.Length)
        Return String.CompareOrdinal(a, b)
    End Function

End Class
