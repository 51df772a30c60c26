' Registers the CRM module with the eBook assembly framework by overriding CLS_AssemblyStructure.
' It reports fixed module metadata and supplies the list of book definitions to install, built
' mostly by other BAL classes plus two books defined here for hotels and company-hotel links.
' ExecuteAssemblyBookStructure runs the base protocol first, then verifies countries, states, the
' default schedule, base reports and a client subset view, and builds the module menu last. Every
' method catches any exception, writes a message prefixed with its own name to the console and
' throws a new Exception carrying only that text.
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.Front.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace CRM.BusinessLayer
Public Class CLS_CRM
    Inherits eBook.BusinessLayer.CLS_AssemblyStructure

    ''' <summary>
    ''' Module key passed as owner to every book builder and menu entry, and used as the root menu
    ''' name that VerifyMenu searches for; changing it would make VerifyMenu miss an existing tree
    ''' and build a second one.
    ''' </summary>
    Private Const _AssemblyName As String = "CRM"
    Private Const _AssemblyDescription As String = "Módulo de control y manejo de clientes."
    ''' <summary>
    ''' Executable launched by most EXE menu options; each launch pairs it with an argument string
    ''' that begins with "&amp;USR &amp;PASS" and ends with a two-letter code that differs per
    ''' option.
    ''' </summary>
    Private Const mDefaultCRMExe As String = "CRM.exe"

    Private Const m_AssemblyUrl As String = ""
    ''' <summary>
    ''' Never assigned, so GetAssemblyIcon always returns Nothing and callers must cope with a
    ''' missing icon.
    ''' </summary>
    Private ReadOnly m_AssemblyIcon As Image = Nothing

    Public Overrides Function GetAssemblyDescription() As String
        Return _AssemblyDescription
    End Function

    Public Overrides Function GetAssemblyName() As String
        Return _AssemblyName
    End Function

    Public Overrides Function GetAssemblyIcon() As Image
        Return m_AssemblyIcon
    End Function

    Public Overrides Function GetAssemblyUrl() As String
        Return m_AssemblyUrl
    End Function

    ''' <summary>
    ''' Builds 20 book structures in a fixed order: shared configuration and replication books, the
    ''' two hotel books defined below, then the CRM catalogs, clients, suppliers, end users, sales
    ''' offices, campaigns and customer extras. If any builder throws, the partial list is discarded
    ''' and the failure is rethrown with the "CRM.GetDefaultBookStruct" prefix.
    ''' </summary>
    Public Overrides Function GetDefaultBookStruct() As System.Collections.Generic.List(Of eBook.BusinessLayer.CLS_BookStructure)
        Dim List As List(Of eBook.BusinessLayer.CLS_BookStructure) = New List(Of eBook.BusinessLayer.CLS_BookStructure)
        Try
            ' The unqualified CLS_GeneralConfigBAL is resolved through the imported namespaces,
            ' while the next line names the Front one explicitly, so two separate configuration
            ' books are registered.
            List.Add(CLS_GeneralConfigBAL.GetBookStructure(_AssemblyName))
            List.Add(Front.BusinessLayer.CLS_GeneralConfigBAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_ReplicationReportBAL.GetBookStructure(_AssemblyName))
            ' These two books are built locally, by GetHotelsBookStructure and
            ' GetCompanyHotelRelationBookStructure, rather than by another BAL class.
            List.Add(GetHotelsBookStructure())
            List.Add(GetCompanyHotelRelationBookStructure())

            ' Libros para el CRM
            List.Add(CLS_CoreBusiness_BAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_MarketSegmentBAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_StatusBAL.GetBookStructure(_AssemblyName))
            ' Country, State, Client and EndUser expose their builders as instance methods, so a
            ' temporary object is created just to call each one.
            Dim mCountry As New Country
            List.Add(mCountry.GetBookStructure(_AssemblyName))
            Dim mState As New State
            List.Add(mState.GetBookStructure(_AssemblyName))
            Dim mClient As New Client
            List.Add(mClient.GetClientsBookStructure(_AssemblyName))
            Dim mBalSupplier As New CLS_SupplierBAL
            List.Add(mBalSupplier.GetBookStructure(_AssemblyName))
            ' The supplier-users book comes from the same BAL class through a separate method,
            ' called on a fresh instance.
            mBalSupplier = New CLS_SupplierBAL
            List.Add(mBalSupplier.GetBookStructureSupplierUsers(_AssemblyName))

            Dim mUser As New EndUser
            List.Add(mUser.GetEndUserBookStructure(_AssemblyName))

            'CLIENTES TOTALMENTE NUEVOS
            List.Add(CLS_SalesOfficeBAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_SalesOfficeExecutiveBAL.GetBookStructure(_AssemblyName))

            'agregar bloq campaña
            List.Add(CLS_CampainBAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_CampainDetailBAL.GetBookStructure(_AssemblyName))

            'bloq agregar info cliente
            List.Add(CLS_CustomerAdditionalBAL.GetBookStructure(_AssemblyName))
            List.Add(CLS_ClientSubsetBAL.GetBookStructure(_AssemblyName))

            Return List
        Catch ex As Exception
            Dim sError As String = String.Format("CRM.GetDefaultBookStruct: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Function

    ''' <summary>
    ''' The base result is captured before any CRM-specific step runs and is returned unchanged
    ''' afterwards. If a later verification throws, the caller gets the exception instead of that
    ''' result, even though the base work has already finished.
    ''' </summary>
    Public Overrides Function ExecuteAssemblyBookStructure() As Integer
        Try
            ' Ejecutamos el protocolo base para este objeto
            Dim result As Integer = MyBase.ExecuteAssemblyBookStructure
            ' Country data is verified before state data, and both run only after the base
            ' protocol has completed.
            CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country.VerifyCountryData()
            CoreFoundation.eBook.BusinessLayer.DefaultBooks.State.VerifyStateData()

            Dim mScheduleBal As New eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
            mScheduleBal.GetOrInstallDefaultSchedule()

            ' Base reports and the default client view are verified before VerifyMenu runs, so the
            ' report Ids that VerifyMenu looks up by key are fetched after this verification has
            ' happened.
            CLS_BasicReportsBAL.VerifyBaseReports()
            CLS_ClientSubsetBAL.CreateDefaultView()
            ' Verificamos el menu
            VerifyMenu()

            ' Devolvemos el resultado
            Return result
        Catch ex As Exception
            Dim sError As String = String.Format("CLS_CRM.GetDefaultBookStruct: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Function

    ''' <summary>
    ''' Builds the CRM menu tree only when no root entry named after the module exists. Each Id
    ''' returned by CreateMenuItem becomes the parent of the entries under it: root, then
    ''' Configuración, Ventas, Reportes (with two submenus) and Utilerias. Once the root exists the
    ''' method adds nothing, so options added here later will not reach installations whose menu was
    ''' already built.
    ''' </summary>
    Private Sub VerifyMenu()
        Try
            ' Cargamos el menu del sistema
            Dim Info As New CLS_MenuInfo
            ' Root lookup criteria: the module name with ParentId 0, which are the same name and
            ' parent the root is later created with.
            Info.OptionName = _AssemblyName
            Info.ParentId = 0

            Dim Bal As New CLS_MENU
            ' FindBy returning Nothing and returning an empty list are both treated as a missing
            ' menu.
            Dim Results As List(Of CLS_MenuInfo) = Bal.FindBy(Info)

            ' Si no hay menu creado 
            If Results Is Nothing OrElse Results.Count = 0 Then
                'Obtenemos los reportes
                Dim mReportBal As New CLS_ReportBAL()
                ' Agregamos el menu
                Dim Id As Integer = Bal.CreateMenuItem(0, _AssemblyName, "", _AssemblyName)
                ' Obtenemos los id del Book 
                Dim balBook As New eBOOK.BusinessLayer.CLS_Book
                ' Opciones de configuración
                Dim ConfigId As Integer = Bal.CreateMenuItem(Id, "Configuración", "", _AssemblyName)
                ' EXE options take an executable name plus an argument string. BOOK and REPORTE
                ' options instead take an Id looked up by key and no argument string, which is why
                ' their calls have one argument fewer.
                Dim CRMId As Integer = Bal.CreateMenuOption(ConfigId, "Configuración General", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS BE", Nothing, "", _AssemblyName)

                'libros iCRM_CoreBusiness, iCRM_Segment, iCRM_Status
                Dim CoreBusinessId As Integer = Bal.CreateMenuOption(ConfigId, "Giros", "", "BOOK", balBook.GetId("iCRM_CoreBusiness"), Nothing, "", _AssemblyName)
                ' Book Ids are resolved by internal book name at creation time, so each named book
                ' should already be installed when the menu is built.
                Dim SegmentId As Integer = Bal.CreateMenuOption(ConfigId, "Segmentos de mercado", "", "BOOK", balBook.GetId("iCRM_Segment"), Nothing, "", _AssemblyName)
                ' Launches ABCP.exe rather than the module's own executable; its argument code
                ' matches the one used for the Empresas options.
                Dim ExecutiveId As Integer = Bal.CreateMenuOption(ConfigId, "Ejecutivos", "", "EXE", String.Format("{0}", "ABCP.exe"), "&USR &PASS AA", Nothing, "", _AssemblyName)

                Dim StatusId As Integer = Bal.CreateMenuOption(ConfigId, "Status", "", "BOOK", balBook.GetId("iCRM_Status"), Nothing, "", _AssemblyName)

                'libros paises, estados y ciudades
                Dim PaisesId As Integer = Bal.CreateMenuOption(ConfigId, "Paises", "", "BOOK", balBook.GetId("eCountry"), Nothing, "", _AssemblyName)
                ' The state catalog is looked up under the book name "eEstate".
                Dim EstadosId As Integer = Bal.CreateMenuOption(ConfigId, "Estados", "", "BOOK", balBook.GetId("eEstate"), Nothing, "", _AssemblyName)

                'clientes viejos
                Dim OficinasdeVentas As Integer = Bal.CreateMenuOption(ConfigId, "Oficinas de Ventas", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS BF", Nothing, "", _AssemblyName)
                ' Same executable and argument string as the Empresas option under Ventas below,
                ' so both entries run the same command from two places.
                Dim RenglonLibrodeClientes As Integer = Bal.CreateMenuOption(ConfigId, "Empresas", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS AA", Nothing, "", _AssemblyName)

                Dim campana As Integer = Bal.CreateMenuOption(ConfigId, "Campañas", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS BG", Nothing, "", _AssemblyName)
                Dim ViewId As Integer = Bal.CreateMenuOption(ConfigId, "Vistas de Clientes", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS BJ", Nothing, "", _AssemblyName)
                'nuevos clientes
                Dim Ventas As Integer = Bal.CreateMenuItem(Id, "Ventas", "", _AssemblyName)
                Dim Clientes As Integer = Bal.CreateMenuOption(Ventas, "Empresas", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS AA", Nothing, "", _AssemblyName)

                'Reportes
                Dim ReportesId As Integer = Bal.CreateMenuItem(Id, "Reportes", "", _AssemblyName)
                'reportes de seguimiento
                Dim SegReposrtId As Integer = Bal.CreateMenuItem(ReportesId, "Reportes de seguimiento", "", _AssemblyName)
                ' REPORTE options store the Id that CLS_ReportBAL returns for the given report
                ' key.
                Dim ActPendId As Integer = Bal.CreateMenuOption(SegReposrtId, "Actividades pendientes", "", "REPORTE", mReportBal.GetId("ActividadesPendientes"), Nothing, "", _AssemblyName)
                Dim ActTerminadasId As Integer = Bal.CreateMenuOption(SegReposrtId, "Actividades terminadas", "", "REPORTE", mReportBal.GetId("ActividadesTerminadas"), Nothing, "", _AssemblyName)
                Dim PendxEjecutivaId As Integer = Bal.CreateMenuOption(SegReposrtId, "Pendientes x Ejecutiva", "", "REPORTE", mReportBal.GetId("PendientesxEjecutiva"), Nothing, "", _AssemblyName)
                'reportes de empresas
                Dim EmpresasReportId As Integer = Bal.CreateMenuItem(ReportesId, "Reportes de Empresas", "", _AssemblyName)
                Dim EmprContId As Integer = Bal.CreateMenuOption(EmpresasReportId, "Empresas y Contactos", "", "REPORTE", mReportBal.GetId("EmpresasyContactos"), Nothing, "", _AssemblyName)
                Dim TodasEmpresasId As Integer = Bal.CreateMenuOption(EmpresasReportId, "Todas las Empresas", "", "REPORTE", mReportBal.GetId("TodasEmpresas"), Nothing, "", _AssemblyName)
                Dim EmpresasxEjecutiva As Integer = Bal.CreateMenuOption(EmpresasReportId, "Empresas x Ejecutiva", "", "REPORTE", mReportBal.GetId("EmpresasxEjecutiva"), Nothing, "", _AssemblyName)
                Dim EmpresasxGiro As Integer = Bal.CreateMenuOption(EmpresasReportId, "Empresas x Giro", "", "REPORTE", mReportBal.GetId("EmpresasxGiro"), Nothing, "", _AssemblyName)

                'Utilerias
                Dim UtileriasId As Integer = Bal.CreateMenuItem(Id, "Utilerias", "", _AssemblyName)
                ' Utilerias holds a single EXE option that launches the module executable with its
                ' own argument code.
                Dim AGCId As Integer = Bal.CreateMenuOption(UtileriasId, "Books Adicionales Clientes", "", "EXE", String.Format("{0}", mDefaultCRMExe), "&USR &PASS BI", Nothing, "", _AssemblyName)
            End If
        Catch ex As Exception
            ' Any failure during creation aborts the remaining entries, so the items already
            ' created stay in place and the error is rethrown.
            Dim sError As String = String.Format("CLS_CRM.VerifyMenu: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Sub

    ''' <summary>
    ''' Gets or creates the client help Id, then finds the template field "Ayuda1" in section 'E' of
    ''' the "Agenda_Sistema" book. It assigns the Id and saves only when that field has no help yet
    ''' (HelpId = 0). If the field is absent, or already has a non-zero HelpId, the method changes
    ''' nothing, so repeated runs are idempotent.
    ''' </summary>
    Private Sub VerifyCustomerHelpInSchedule()
        Try
            'Verificar la ayuda de la tabla en la agenda del sistema
            Dim AyudaId As Integer = Client.GetOrCreateHelp
            ' Obtenemos el libro 
            Dim Bal As New CLS_Conf_Bloq
            ' The book is loaded by name to get its TemplateId, which scopes the field search
            ' below.
            Dim Book As CLS_BookInfo = Bal.GetBook("Agenda_Sistema")
            ' Trabajamos la asignación de la ayuda a la agenda
            Dim FieldBal As New CLS_Template_Fields
            FieldBal.FieldName = "Ayuda1"
            FieldBal.SectionType = "E"c
            FieldBal.TemplateId = Book.TemplateId
            ' The query object's field name, section type and template Id act as the search
            ' criteria.
            Dim FCol As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(FieldBal)
            If Not FCol Is Nothing AndAlso FCol.Count > 0 Then
                ' Only the first match is considered, even if the search returns several fields.
                FieldBal = FCol.Item(0)
                If FieldBal.HelpId = 0 Then
                    FieldBal.HelpId = AyudaId
                    FieldBal.Save()
                End If
            End If

        Catch ex As Exception
            Dim sError As String = String.Format("CLS_CRM.VerifyCustomerHelpInSchedule: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Sub

    ''' <summary>
    ''' Defines the CRM_Hotels book with seven entry-section fields: code, name, description,
    ''' server, port, company statistics table and admin email. Fields are stacked vertically, with
    ''' Coord_Y rising by 20 from 5 to 125 at X 5, and TabIndex rising by 4 from 0 to 24, so
    ''' on-screen order and tab order agree.
    ''' </summary>
    Private Function GetHotelsBookStructure() As eBook.BusinessLayer.CLS_BookStructure
        Try
            ' Definimos las configuración del libro
            Dim Description As String = "Book para almacenar la configuración de hoteles del sistema CRM."
            ' Definimos la base del libro
            Dim Book As New CLS_BookInfo
            With Book
                ' Folio numbering for new records starts at 1.
                .ActualFolio = 1
                .InitialFolio = 1
                ' The current global user's login is recorded as the last user of the book
                ' definition.
                .LastUser = gUsuario.Login
                .Name = "CRM_Hotels"
                .Description = "Configuración de hoteles"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With
            ' Definimos los campos del libro
            Dim Fields As New CLS_Template_Field_Collection
            ' A new field object is created before each block, so every entry in the collection is
            ' a separate object with its own settings.
            Dim Field As New CLS_Template_Fields

            With Field
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave de Hotel"
                .Documentation = "Clave"
                .FieldName = "Code"
                ' The only CLAVE-type field in this book; it is mandatory with up to 50
                ' characters.
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre"
                .Documentation = "Nombre del hotel."
                .FieldName = "Name"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                ' Width is set only on Name and Description, the two longer text fields; the other
                ' fields keep their default width.
                .Width = 200
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripción"
                .Documentation = "Descripción del hotel."
                .FieldName = "Description"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 400
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                .Width = 400
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "ServidorHotel"
                .Documentation = "Direccion ip o nombre de dominio del servidor."
                .FieldName = "Server"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Puerto"
                .Documentation = "Puerto de comunicación con el hotel."
                .FieldName = "Port"
                .FieldType = "NUMERO"
                .MultiLine = False
                .isMandatory = True
                .Length = 50
                ' Port is the only NUMERO field in this book and the only one given a Letter; the
                ' relation book below follows the same pattern for its numeric fields.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Estadistica Empresas"
                .Documentation = "Capturar la tabla estadistica correspondiente a las empresas del hotel."
                .FieldName = "TypTab"
                .FieldType = "TEXTO"
                .MultiLine = False
                .isMandatory = True
                ' Mandatory but limited to a single character.
                .Length = 1
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Email Administrador del hotel"
                .Documentation = "Se guarda el email del administrador o encargado de sistemas del hotel."
                .FieldName = "EmailHotelAdmin"
                .FieldType = "TEXTO"
                .MultiLine = False
                ' The only optional field in this book; every other field is mandatory.
                .isMandatory = False
                .Length = 300
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            Fields.Add(Field)

            Dim Template As New eBOOK.BusinessLayer.CLS_Template
            With Template
                ' The template is described with the internal book name rather than the display
                ' description.
                .Description = Book.Name
                .Fields = Fields
            End With

            ' The structure bundles the module owner, book header, long description and field
            ' template; GetDefaultBookStruct adds it to its list.
            Return New CoreFoundation.eBook.BusinessLayer.CLS_BookStructure(_AssemblyName, Book, Description, Template)
        Catch ex As Exception
            Dim sError As String = String.Format("CRM.GetHotelsBookStructure: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Function

    ''' <summary>
    ''' Defines the CRM_RelHotel book, which links a corporate company Id to a hotel's front key and
    ''' a hotel Id. It uses the same layout scheme as the hotels book: three mandatory fields at
    ''' Coord_Y 5, 25 and 45 with TabIndex 0, 4 and 8.
    ''' </summary>
    Private Function GetCompanyHotelRelationBookStructure() As eBook.BusinessLayer.CLS_BookStructure
        Try
            ' Definimos las configuración del libro
            Dim Description As String = "Book para almacenar la relación de la empresa del corporativo con la clave de empresa de los hoteles."
            ' Definimos la base del libro
            Dim Book As New CLS_BookInfo
            With Book
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = gUsuario.Login
                .Name = "CRM_RelHotel"
                .Description = "Relación Empresas Hotel"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With
            ' Definimos los campos del libro
            Dim Fields As New CLS_Template_Field_Collection
            Dim Field As New CLS_Template_Fields

            With Field
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Id Empresa"
                .Documentation = "Id de la empresa del corporativo."
                .FieldName = "Idempresa"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                ' The two numeric fields are given Letters "A" and "B", while the text key field
                ' gets an empty Letter.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave Hotel"
                .Documentation = "Clave del front del hotel."
                .FieldName = "ClaveHotel"
                .FieldType = "CLAVE"
                .isMandatory = True
                ' The hotel key is limited to 10 characters, unlike the 50 allowed for the hotel
                ' Code in CRM_Hotels.
                .Length = 10
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                .Width = 200
            End With
            Fields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Id Hotel"
                .Documentation = "Id del hotel."
                .FieldName = "IdHotel"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
            End With
            Fields.Add(Field)

            Dim Template As New eBOOK.BusinessLayer.CLS_Template
            With Template
                ' As in the hotels book, the template description is the internal name
                ' CRM_RelHotel.
                .Description = Book.Name
                .Fields = Fields
            End With

            Return New CoreFoundation.eBook.BusinessLayer.CLS_BookStructure(_AssemblyName, Book, Description, Template)
        Catch ex As Exception
            ' The prefix names this builder, so a failure here can be told apart from the hotels
            ' book when both surface through GetDefaultBookStruct.
            Dim sError As String = String.Format("CRM.GetCompanyHotelRelationBookStructure: {0}", ex.Message)
            Console.WriteLine(sError)
            Throw New Exception(sError)
        End Try
    End Function

End Class
End Namespace
