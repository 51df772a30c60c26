' Business-layer front for the client-company book named eClient. Instance methods pass queries,
' saves and reports straight to one CLS_ClientDAL held per instance. Shared methods build the
' book's default template fields and book structure, and find or create the help records that
' template fields point to. Help and configuration records are looked up by a fixed description or
' code and created only when the lookup comes back empty; the record written carries the same
' description or code, so repeated calls reuse it. GetOrCreateDefaultIntegrador drives the one
' multi-step setup: it gets the schedule, saves the integrador, then links a subset and a contacts
' page to the saved Id. Each find-or-create method returns 0 or Nothing when the book id it needs
' is not positive.
Imports System
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Inherits CLS_BaseDefaultBook and supplies its Book_Name and VerifyHelpinFields overrides.
    ''' Instance members depend on m_ClientDAL and its ConnectionString. Shared members never touch
    ''' that field: they create their own CLS_Book, CLS_HELP or other data objects, and
    ''' GetNextClientCode reads the system connection string from global configuration. Setting
    ''' ConnectionString on an instance therefore does not redirect any shared member.
    ''' </summary>
    Public Class Client
        Inherits CLS_BaseDefaultBook
#Region " Class infrastructure "
#Region " Constructors "
        Public Sub New()
            MyBase.New()
        End Sub
#End Region
#End Region

#Region " INSERT your custom code here "

        ''' <summary>
        ''' Created with the instance and never replaced, so every instance query, report and save
        ''' goes through this one DAL object and whatever connection string was set on it through
        ''' ConnectionString.
        ''' </summary>
        Private m_ClientDAL As New CLS_ClientDAL()
        ''' <summary>
        ''' Used as the lookup key in CLS_Book.GetId and GetBook and as the argument to
        ''' GetHeaderTableName. GetClientsBookStructure also uses it as both Name and
        ''' HeaderTableName. Renaming it changes which stored book every one of these resolves.
        ''' </summary>
        Public Const BookName As String = "eClient" ' Book name

        ''' <summary>
        ''' Codes for the default integrador, subset and schedule. Each GetOrCreateDefault method
        ''' looks its record up by one of these and writes the same string into the Clave or Code of
        ''' any record it creates, which lets later calls find that record instead of creating
        ''' another.
        ''' </summary>
        Public Const m_DefaultIntegradorCode As String = "eIntegradorClientes"
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoClientes"
        Public Const m_DefaultScheduleCode As String = "eAgendaCRM"

        ''' <summary>
        ''' Hands BookName to the base class, so the base and every lookup in this class resolve the
        ''' same book.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Reads and writes m_ClientDAL.ConnectionString directly; nothing is stored on Client
        ''' itself. The value therefore affects only instance members, which all go through that
        ''' DAL.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ClientDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_ClientDAL.ConnectionString = value
            End Set
        End Property

        Public Const TemplateVersion As String = "4.7.0.6"

#End Region

#Region "Verifica campos Help"
        ''' <summary>
        ''' Attaches help records to the IdPais and IdEstado fields of the stored eClient template.
        ''' Each field is located by name, section E and the book's TemplateId, and only the first
        ''' match is changed. A field that already has a non-zero HelpId is left alone, so rerunning
        ''' the method changes nothing once both are set. Any exception is rewrapped with a prefixed
        ''' message and written to the console, including the one raised when GetBook yields Nothing
        ''' and TemplateId is read from it.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try
                ' The country help id is obtained before the field is checked, so this call
                ' happens even when IdPais already has a help and the value goes unused.
                Dim CountryHelpId As Integer = Country.GetOrCreateHelp()

                Dim bookBal As New CLS_Book
                Dim book As CLS_BookInfo = bookBal.GetBook(Client.BookName)

                'Actualiza el campo Pais sin campo ayuda
                Dim tmpl_field As New CLS_Template_Fields
                tmpl_field.FieldName = "IdPais"
                tmpl_field.SectionType = "E"
                tmpl_field.TemplateId = book.TemplateId
                ' The properties set on tmpl_field serve as the search criteria. A Nothing or
                ' empty result means the template has no such field, and the step is skipped
                ' without any error.
                Dim campos As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(tmpl_field)
                If campos IsNot Nothing AndAlso campos.Count > 0 Then
                    tmpl_field = campos.Item(0)
                    ' A HelpId of 0 is the only missing-help condition checked; any other value is
                    ' kept as it is.
                    If tmpl_field.HelpId = 0 Then
                        tmpl_field.HelpId = CountryHelpId
                        tmpl_field.Save()
                    End If
                End If

                ' Like the country help, this id is fetched before IdEstado is examined, so the
                ' call runs on every pass.
                Dim iStateHelpId As Integer = State.GetOrCreateHelp()

                'Actualiza el campo Estado sin campo ayuda
                tmpl_field = New CLS_Template_Fields
                ' Starts from a new object rather than the IdPais result, so the criteria object
                ' holds only the values set below.
                tmpl_field.FieldName = "IdEstado"
                tmpl_field.SectionType = "E"
                tmpl_field.TemplateId = book.TemplateId
                campos = CLS_Template_Fields.FindBy(tmpl_field)
                If campos IsNot Nothing AndAlso campos.Count > 0 Then
                    tmpl_field = campos.Item(0)
                    If tmpl_field.HelpId = 0 Then
                        ' The state field gets IdPais as ParentField and the State data layer's
                        ' CountryIdField as FilterField only together with its first help id. A
                        ' field whose HelpId was already set keeps whatever parent and filter it
                        ' had.
                        tmpl_field.ParentField = "IdPais"
                        tmpl_field.FilterField = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.CountryIdField
                        tmpl_field.HelpId = iStateHelpId
                        tmpl_field.Save()
                    End If
                End If
            Catch ex As Exception
                ' The new exception carries only the prefixed message text and not the original as
                ' an inner exception, so callers see the message alone.
                Dim msg As String = String.Format("CompanyInfo.VerifyHelpinFields: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
                'Si marca error, probablemente sea porque ya se han creado empresas. 
            End Try
        End Sub
#End Region

#Region "Crea la ayuda de tabla empresas"

        ''' <summary>
        ''' Returns the id of the one-column help over the eClient header table, showing
        ''' NombreComercial under the heading Empresa. Lookup is by Description alone. When nothing
        ''' matches, the same object used as the search filter is filled in and inserted, so the new
        ''' record keeps the description the next call searches for. With no eClient book, BookId is
        ''' 0, nothing is searched or created, and 0 is returned. Exceptions are not caught here.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Dim BookBAL As New CLS_Book()
            Dim BookId As Integer = BookBAL.GetId(BookName)
            ' Computed before the BookId check, so it runs even when the book does not exist; it
            ' is used only when a help has to be inserted.
            Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

            Dim FieldHelpId As Integer
            ' A BookId of 0 or less skips both the search and the insert, and FieldHelpId keeps
            ' its default of 0.
            If BookId > 0 Then
                Dim HelpDal As New eBOOK.DataLayer.CLS_HELP()
                Dim Help As New CLS_TabEstInfo()
                Help.Description = "AYUDA-Empresas"
                ' Only Description is set on the filter when it is searched. If several records
                ' share that description, the first one returned is used.
                Dim Helps As List(Of CLS_TabEstInfo) = HelpDal.FindBy(Help)
                If Helps IsNot Nothing AndAlso Helps.Count > 0 Then
                    FieldHelpId = Helps(0).Id
                Else
                    Help.Field1 = "NombreComercial"
                    ' Built from the book id; for example, book id 7 gives AF4-7.
                    ' GetOrCreateRFCHelp builds the same code, so the two helps differ by
                    ' description and columns, not by Code.
                    Help.Code = String.Format("AF4-{0}", BookId.ToString())
                    Help.Header1 = "Empresa"
                    Help.TableName = HeaderTableName
                    FieldHelpId = HelpDal.Insert(Help)
                End If
            End If

            Return FieldHelpId
        End Function
#End Region

#Region "Crea la Ayuda para el campo RFC"

        ''' <summary>
        ''' Same find-or-create pattern as GetOrCreateHelp, keyed on a different description and
        ''' showing RFC and NombreComercial as two columns. Unlike GetOrCreateHelp, it catches any
        ''' exception, writes a prefixed message to the console and throws a new exception with that
        ''' text.
        ''' </summary>
        Public Shared Function GetOrCreateRFCHelp() As Integer
            Try
                Dim BookBAL As New CLS_Book()
                Dim BookId As Integer = BookBAL.GetId(BookName)
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

                ' Left at 0 when the book is missing, and that 0 is what the method returns.
                Dim FieldHelpId As Integer
                If BookId > 0 Then
                    Dim HelpDal As New eBOOK.DataLayer.CLS_HELP()
                    Dim Help As New CLS_TabEstInfo()
                    Help.Description = "AYUDA-Empresas2"
                    Dim Helps As List(Of CLS_TabEstInfo) = HelpDal.FindBy(Help)
                    If Helps IsNot Nothing AndAlso Helps.Count > 0 Then
                        FieldHelpId = Helps(0).Id
                    Else
                        Help.Field1 = "RFC"
                        Help.Field2 = "NombreComercial"
                        Help.Code = String.Format("AF4-{0}", BookId.ToString())
                        Help.Header1 = "RFC"
                        Help.Header2 = "Nombre Comercial"
                        Help.TableName = HeaderTableName
                        FieldHelpId = HelpDal.Insert(Help)
                    End If
                End If

                Return FieldHelpId
            Catch ex As Exception
                Dim msg As String = String.Format("Client.GetOrCreateHelp: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function


#End Region

#Region "Obtiene la información de una empresa"
        ''' <summary>
        ''' This and the RFC overloads below return whatever the DAL returns; no validation or
        ''' caching happens at this layer.
        ''' </summary>
        Public Function GetClient(ByVal Id As Long) As CLS_ClientInfo
            Return m_ClientDAL.GetClient(Id)
        End Function
#End Region

#Region "Obtiene todas las empresas"

        Public Function GetClients() As List(Of CLS_ClientInfo)
            Return m_ClientDAL.GetClients()
        End Function
        ''' <summary>
        ''' Returns the DAL's Integer result for the update unchanged.
        ''' </summary>
        Public Function UpdateObservacion(ByVal id As Integer, ByVal observ As String) As Integer
            Return m_ClientDAL.UpdateObservacion(id, observ)
        End Function
#End Region

#Region "Obtiene una empresa por su RFC"

        Public Function GetClient(ByVal RFC As String) As CLS_ClientInfo
            Return m_ClientDAL.GetClient(RFC)
        End Function
        ''' <summary>
        ''' Takes an RFC and an Integer ID together; the DAL alone decides how the two are combined
        ''' in the lookup.
        ''' </summary>
        Public Function GetClient(ByVal RFC As String, ByVal ID As Integer) As CLS_ClientInfo
            Return m_ClientDAL.GetClient(RFC, ID)
        End Function
#End Region

#Region "Verifica si existe una empresa por su RFC"

        ''' <summary>
        ''' Delegates the existence check for an RFC to the DAL and returns its answer.
        ''' </summary>
        Public Function ClientExists(ByVal RFC As String) As Boolean
            Return m_ClientDAL.ClientExists(RFC)
        End Function

#End Region

#Region "Guarda la información de una empresa"

        ''' <summary>
        ''' Chooses insert or update from the Id. Id 0 goes to Insert and any other value goes to
        ''' Update, and the DAL's Integer result is returned either way. A Nothing argument throws
        ''' inside the Try, and this method's own Catch rewraps it, so the caller receives
        ''' Client.Save: followed by the original message.
        ''' </summary>
        Public Function Save(ByVal Client As CLS_ClientInfo) As Integer
            Try
                If Client IsNot Nothing Then
                    With Client
                        ' A negative Id is not zero, so it is also sent to Update.
                        If .Id = 0 Then 'Inserta una empresa
                            Return m_ClientDAL.Insert(Client)
                        Else 'Actualiza la información de la empresa
                            Return m_ClientDAL.Update(Client)
                        End If
                    End With
                Else
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                ' Failures from Insert or Update reach the caller with the same prefix, so the
                ' message alone does not show which DAL call failed.
                Dim msg As String = String.Format("Client.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

#Region "Obtiene el id de la tabla de ayuda de redondeo para los totales del comprobante"

        ''' <summary>
        ''' Passes the book name, then the same FieldName for both remaining arguments, to
        ''' CLS_TAB_EST.GetBindingId, and returns its Integer.
        ''' </summary>
        Public Function GetBindingTable(ByVal FieldName As String) As Integer
            Dim HelpDal As New CLS_TAB_EST()
            Return HelpDal.GetBindingId(Client.BookName, FieldName, FieldName)
        End Function


#End Region

#Region "Obtiene la coleccion de campos default del libro"

        ''' <summary>
        ''' Builds the default field list for the eClient template in memory. No template field is
        ''' written here, but the BancoDestNalSAT step reads, and may create, a help record through
        ''' GetHelpCatalogoBancosSAT. Every field uses section E, and fields appear in the
        ''' collection in the order they are added. The address and contact block sits in two
        ''' columns at X 0 and X 325, with Y mostly rising by 20. Most fields flagged Hide sit at X
        ''' 538, 600 or 601. Any exception is rewrapped with a prefixed message.
        ''' </summary>
        Public Shared Function ClientsFieldCollection() As CLS_Template_Field_Collection
            Try


                Dim FieldCollection As New CLS_Template_Field_Collection()
                Dim Field As New CLS_Template_Fields()

                'Agregamos el campo Estado, Ciudad, Estado, Código Postal y Calle en forma invisible para cumplir con el estándar 
                'CFDi 3.2
                Field = New CLS_Template_Fields()
                With Field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Desc Departamento"
                    .FieldName = "DescDepartamento"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = "" 'RefClte1
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Departamento"
                    .FieldName = "Departamento"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = "" 'RefClte1
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Desc Cta Contable"
                    .FieldName = "DescCtaContable"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = "" 'RefClte1
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)


                Field = New CLS_Template_Fields()
                With Field
                    ' BaseField is set only on the leading fields: 1 for RFC, 2 for RazonSocial
                    ' and 0 for NombreComercial and the three hidden fields before RFC. Later
                    ' fields leave it unset.
                    .BaseField = 1
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "RFC"
                    .Documentation = "Rfc de la compania"
                    .FieldName = "RFC"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' RFC is the only field in the collection that is given a SpecialValidation
                    ' name.
                    .SpecialValidation = "PersonaFisica_RFC"
                    .TabIndex = 0
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 20
                    .Description = "Nombre Comercial"
                    .Documentation = "Nombre Comercial de la compania"
                    .FieldName = "NombreComercial"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' The visible block's TabIndex values step by 4 (RFC 0, NombreComercial 4,
                    ' RazonSocial 8, Calle 12 and on to Email 60). Their order follows those
                    ' numbers, not the order fields are added.
                    .TabIndex = 4
                    .Width = 437
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field

                    .BaseField = 2
                    .Coord_X = 0
                    .Coord_Y = 40
                    .Description = "Razon Social"
                    .Documentation = "Razon Social de la compania"
                    .FieldName = "RazonSocial"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                    .Width = 437
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 60
                    .Description = "Calle"
                    .Documentation = "Calle"
                    .FieldName = "Calle"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                    .Width = 437
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    ' NoExterior is placed below NoInterior (Y 120 versus 100) and comes later in
                    ' TabIndex (32 versus 24).
                    .Coord_X = 325
                    .Coord_Y = 120
                    .Description = "No. Exterior"
                    .Documentation = "Numero Exterior"
                    .FieldName = "NoExterior"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 325
                    .Coord_Y = 100
                    .Description = "No. Interior"
                    .Documentation = "Numero Interior"
                    .FieldName = "NoInterior"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 80
                    .Description = "Referencia"
                    .Documentation = "Referencia"
                    .FieldName = "Referencia"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                    .Width = 437
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 100
                    .Description = "Colonia"
                    .Documentation = "Colonia"
                    .FieldName = "Colonia"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                    .Width = 200
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 120
                    .Description = "Localidad"
                    .Documentation = "Localidad"
                    .FieldName = "Localidad"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                    .Width = 200
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 140
                    .Description = "Municipio"
                    .Documentation = "Municipio"
                    .FieldName = "Municipio"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                    .Width = 200
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 160
                    .Description = "Estado"
                    .Documentation = "Estado"
                    .FieldName = "Estado"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 44
                    .Width = 200
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 180
                    .Description = "Pais"
                    .Documentation = "Pais"
                    .FieldName = "Pais"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 52
                    .Width = 200
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 325
                    .Coord_Y = 140
                    .Description = "Codigo Postal"
                    .Documentation = "Codigo Postal"
                    .FieldName = "CodigoPostal"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                'Residencia Fiscal
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 20
                    .Description = "Residencia Fiscal"
                    .Documentation = "ResidenciaFiscal"
                    .FieldName = "ResidenciaFiscal"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 42
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                'NumRegIdTrib
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 40
                    .Description = "Numero Registro Fiscal"
                    .Documentation = "NumRegIdTrib"
                    .FieldName = "NumRegIdTrib"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' NumRegIdTrib is the only field that sets ActualizaChecka.
                    .ActualizaChecka = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 44
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                'UsoCFDI
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 60
                    .Description = "UsoCFDI"
                    .Documentation = "UsoCFDI"
                    .FieldName = "UsoCFDI"
                    .FieldType = "CLAVE"
                    ' UsoCFDI is the one field that is both mandatory and flagged Hide.
                    .isMandatory = True
                    .Hide = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 46
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 325
                    .Coord_Y = 160
                    .Description = "Telefono"
                    .Documentation = "Telefono"
                    .FieldName = "Telefono"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 48
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 325
                    .Coord_Y = 180
                    .Description = "Fax"
                    .Documentation = "Fax"
                    .FieldName = "Fax"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 56
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 201
                    .Description = "Email"
                    .Documentation = "Email"
                    .FieldName = "Email"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    ' Email is the only field flagged IsEmail, and it is also mandatory.
                    .IsEmail = True
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 60
                    .Width = 437
                End With
                FieldCollection.Add(Field)

                'Agregamos el campo web oculto
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    ' Web and the following Observaciones share the position X 0, Y 320, and both
                    ' are hidden.
                    .Coord_Y = 320
                    .Description = "Web"
                    .Documentation = "Web"
                    .FieldName = "Web"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 255
                    .Width = 500
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 0
                    .Coord_Y = 320
                    .Description = "Observaciones"
                    .Documentation = "Observaciones"
                    .FieldName = "Observaciones"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 250
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 62
                    .Width = 500
                End With

                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 0
                    .Description = "Clave [Cliente]:"
                    .Documentation = "Nombre Comercial de la compania"
                    .FieldName = "ClaveCliente"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 65
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 20
                    .Description = "Clave [Proveedor]:"
                    .Documentation = "Nombre Comercial de la compania"
                    .FieldName = "ClaveProveedor"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 70
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                'Campo clave de la empresa
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 40
                    .Description = "Clave"
                    .Documentation = "clave de la empresa."
                    .FieldName = "Clave"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 4
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 75
                End With
                FieldCollection.Add(Field)

                'Campo Id de la empresa padre
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 60
                    ' ParentId, IsActive, RFCType, CoreBusinessId, ExecutiveId and MarketSegmentId
                    ' are hidden NUMERO fields with defaults of 1 for IsActive and 0 for the rest.
                    .DefaultValue = 0
                    .Description = "EmpresaPadre"
                    .Documentation = "Id de la empresa padre de esta empresa."
                    .DefaultValue = 0
                    .FieldName = "ParentId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 80
                End With
                FieldCollection.Add(Field)

                'Campo Activo
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 80
                    .DefaultValue = 1
                    .Description = "Activo"
                    .Documentation = "Indica si la empresa está activa o no."
                    .FieldName = "IsActive"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 85
                End With
                FieldCollection.Add(Field)

                'Campo Tipo
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 100
                    .DefaultValue = 0
                    .Description = "Tipo"
                    .Documentation = "En este campo se guarda si la empresa es nacional o extranjera, 0-Nacional, 1-Extranjera"
                    .FieldName = "RFCType"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 90
                End With
                FieldCollection.Add(Field)

                'Campo Giro
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 120
                    .DefaultValue = 0
                    .Description = "Giro"
                    .Documentation = "En este campo se guarda el id del giro correspondiente a esta empresa."
                    .FieldName = "CoreBusinessId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "F"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 95
                End With
                FieldCollection.Add(Field)

                'Campo Ejecutivo
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 140
                    .DefaultValue = 0
                    .Description = "Ejecutivo"
                    .Documentation = "En este campo se guarda el id del ejecutivo que atiende a este cliente."
                    .FieldName = "ExecutiveId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "G"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 100
                End With
                FieldCollection.Add(Field)

                'Campo Segmento Mercado
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 160
                    .DefaultValue = 0
                    .Description = "Segmento Mercado"
                    .Documentation = "En este campo se guarda el id del segmento de mercado a utilizar.."
                    .FieldName = "MarketSegmentId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "H"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 105
                End With
                FieldCollection.Add(Field)

                'Campo Id del pais
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 180
                    .Description = "Pais"
                    .Documentation = "Pais en donde esta el domicilio Fiscal."
                    ' VerifyHelpinFields finds IdPais and the following IdEstado by these exact
                    ' names to attach the country and state helps. Renaming either here breaks
                    ' that lookup without an error, because a missing field is simply skipped
                    ' there.
                    .FieldName = "IdPais"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 100
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 110
                End With
                FieldCollection.Add(Field)

                'Campo Id del estado
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 200
                    .Description = "Estado"
                    .Documentation = "Estado del domicilio fiscal de la empresa."
                    .FieldName = "IdEstado"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 100
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 115
                End With
                FieldCollection.Add(Field)

                'Campo Telefono 2
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 220
                    .Description = "Telefono 2"
                    .Documentation = "Segundo Telefono de la empresa."
                    .FieldName = "Telefono2"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 120
                End With
                FieldCollection.Add(Field)

                'Estatus del cliente
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 240
                    .Description = "Estatus"
                    .Documentation = "Campo que sirve para indicar el estatus del cliente."
                    .FieldName = "StatusId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                FieldCollection.Add(Field)

                'CveCtaContable
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 400
                    .Description = "Cuenta Contable"
                    .Documentation = "CveCtaContable del producto para Catalogo de Cuentas SINF cxc."
                    ' cxcCampo_CveCtaContable later finds this field by name, attaches a help to
                    ' it and sets Hide to False, overriding the Hide = True given here.
                    .FieldName = "CveCtaContable"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 130
                End With
                FieldCollection.Add(Field)

                'Campo RefCliente
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 280
                    .Description = "Campo RefCliente"
                    .Documentation = "Campo RefCliente"
                    .FieldName = "RefCliente"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                FieldCollection.Add(Field)

                'Forma de pago cxp
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 300
                    .Description = "Forma De Pago (cxp)"
                    .Documentation = "Forma de Pago hacia el Proveedor SINF cxp."
                    .FieldName = "cxpFormaPago"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 100
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                FieldCollection.Add(Field)

                'Dias Crédito
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 0
                    .Description = "Dias Crédito"
                    .Documentation = "Dias de credito para el cliente."
                    .FieldName = "DiasCredito"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = False
                    .Length = 50
                    .Letter = "J"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                FieldCollection.Add(Field)

                'CtaDestSAT
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 50
                    .Description = "Cuenta Bancaria Destino"
                    .Documentation = "Cuenta Bancaria Destino SAT2015"
                    .FieldName = "CtaDestSAT"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Width = 200
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 120
                End With
                FieldCollection.Add(Field)

                'BancoDestNalSAT
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 70
                    .Description = "Banco SAT Destino"
                    .Documentation = "Banco SAT Destino"
                    .FieldName = "BancoDestNalSAT"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                    ' Evaluated while the list is built, so each call to ClientsFieldCollection
                    ' may look up, and if missing save, the bank help for the eBank book. If that
                    ' book does not exist, this field gets HelpId 0.
                    .HelpId = Client.GetHelpCatalogoBancosSAT()
                End With
                FieldCollection.Add(Field)

                'Banco Destino Extranjero
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 600
                    .Coord_Y = 90
                    .Description = "Banco Destino Extranjero"
                    .Documentation = "Banco Destino Extranjero SAT2015"
                    .FieldName = "BancoDestExtranjeroSAT"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 150
                    .Width = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 120
                End With
                FieldCollection.Add(Field)

                'Cuenta contable extra
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 93
                    .Description = "Cuenta Contable [Extra]"
                    .Documentation = "CveCtaContableExtra del cliente/proveedor para Catalogo de Cuentas SINF CxC/CxP."
                    .FieldName = "CveCtaContableExtra"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "K"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 145
                End With
                FieldCollection.Add(Field)

                'Departamento contable extra
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 114
                    .Description = "Depto Contable [Extra]"
                    .Documentation = "CveDeptoContableExtra del cliente/proveedor para Catalogo de Cuentas SINF CxC/CxP."
                    .FieldName = "CveDeptoContableExtra"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "L"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 150
                End With
                FieldCollection.Add(Field)

                'Numero de cuenta de pago
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 134
                    .Description = "Numero Cta Pago"
                    .Documentation = "Numero de cuenta default que usa el cliente para pagar."
                    .FieldName = "NumCtaPago"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 155
                End With
                FieldCollection.Add(Field)

                'AgrupadorSAT
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 154
                    .Description = "AgrupadorSAT"
                    .Documentation = "Código agrupador del SAT"
                    .FieldName = "AgrupadorSAT"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = False
                    .Length = 10
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 160
                End With
                FieldCollection.Add(Field)


                'CampoNuevo 31/08/2021
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 174
                    .Description = "Valida Cuenta Contable"
                    .Documentation = "Campo para indicar si se valida cuenta contable"
                    .FieldName = "ValidaCtaContable"
                    .FieldType = "SINO"
                    ' The SINO field's default is the string 1, not a number like the NUMERO
                    ' defaults above.
                    .DefaultValue = "1"
                    .isMandatory = False
                    .Hide = False
                    .Length = 10
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 165
                End With
                FieldCollection.Add(Field)

                'CampoNuevo 27/11/2024
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 194
                    .Description = "CuentaMonedaExtranjera"
                    .Documentation = "CuentaMonedaExtranjera"
                    .FieldName = "CtaMonedaExtran"
                    .FieldType = "CLAVE"
                    .DefaultValue = ""
                    .isMandatory = False
                    .Hide = False
                    .Length = 10
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 165
                End With
                FieldCollection.Add(Field)

                'CampoNuevo 12/02/2025
                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 601
                    .Coord_Y = 214
                    .Description = "Cuenta complementaria M.EXT"
                    .Documentation = "Cuenta complementaria M.EXT"""
                    .FieldName = "CtaComplementar"
                    .FieldType = "CLAVE"
                    .DefaultValue = ""
                    .isMandatory = False
                    .Hide = False
                    .Length = 10
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 165
                End With
                FieldCollection.Add(Field)

                '01 Grupo
                Field = New CLS_Template_Fields()
                With Field
                    .Description = "Grupo"
                    .SectionType = "E"
                    .FieldType = "TEXTO"
                    .Length = 50
                    .TabIndex = 304
                    .FieldName = "Grupo"
                    .Coord_X = 597
                    .Coord_Y = 334
                    .Width = 112
                End With
                FieldCollection.Add(Field)


                'CveFlujoCaja

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 400
                    .Description = "Cve Flujo Pagos Clientes"
                    .Documentation = "Cve Flujo Pagos Clientes"
                    .FieldName = "CveFlujoPagosClientes"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "IC"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 130
                End With
                FieldCollection.Add(Field)

                Field = New CLS_Template_Fields()
                With Field
                    .Coord_X = 538
                    .Coord_Y = 400
                    .Description = "Cve Flujo Pagos Proveedores"
                    .Documentation = "Cve Flujo Pagos Proveedores"
                    .FieldName = "CveFlujoPagosProv"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "IP"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 130
                End With
                FieldCollection.Add(Field)

                '-----------------------------------------------------------
                'ValInterna
                Field = New CLS_Template_Fields()
                With Field
                    .Description = "ValInterna"
                    .SectionType = "E"
                    .FieldType = "TEXTO"
                    .Length = 100
                    .TabIndex = 134
                    .FieldName = "ValInterna"
                    .Coord_X = 538
                    .Coord_Y = 421
                    .Width = 112
                End With
                FieldCollection.Add(Field)

                'ControlInterno, la clave que Client guarda y lee con la empresa
                Field = New CLS_Template_Fields()
                With Field
                    .Description = "ControlInterno"
                    .SectionType = "E"
                    .FieldType = "CLAVE"
                    .Length = 50
                    .TabIndex = 135
                    ' The field name comes from CLS_ClientInfo's ControlInternoField constant, so
                    ' it follows that constant wherever the entity uses it. Rename it through the
                    ' constant only.
                    .FieldName = CLS_ClientInfo.ControlInternoField
                    .Coord_X = 538
                    .Coord_Y = 441
                    .Width = 112
                    .Hide = True
                End With
                FieldCollection.Add(Field)

                Return FieldCollection
            Catch ex As Exception
                Dim msg As String = String.Format("Client.ClientsFieldCollection: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
#End Region


        ''' <summary>
        ''' Finds or creates the two-column help over the eBank book's header table, listing Clave
        ''' and NombreCorto. The table name comes from the book's HeaderTableName property, not from
        ''' GetHeaderTableName. A new record is written with Save and an explicit active Status
        ''' rather than with Insert. Returns 0 when the eBank book is missing or has a non-positive
        ''' Id; exceptions are rethrown as they are.
        ''' </summary>
        Public Shared Function GetHelpCatalogoBancosSAT() As Integer
            Dim HelpTabEst As Integer
            Try
                Dim bookBal As New CLS_Book()
                Dim book As CLS_BookInfo = bookBal.GetBook("eBank")
                ' Requires both a returned book and a positive Id; otherwise nothing is searched
                ' and HelpTabEst stays 0.
                If book IsNot Nothing AndAlso book.Id > 0 Then
                    'Valida que esta ayuda mande a la tabla auxiliar donde se guardan las claves mas utilizadas para este libro
                    Dim HelpDal As New CLS_HELP()
                    Dim Help As New CLS_TabEstInfo()
                    Help.Description = "AYUDA-BancosSAT"
                    Dim Helps As List(Of CLS_TabEstInfo) = HelpDal.FindBy(Help)
                    If Helps IsNot Nothing AndAlso Helps.Count > 0 Then
                        HelpTabEst = Helps(0).Id
                    Else
                        Help.Field1 = "Clave"
                        Help.Field2 = "NombreCorto"
                        Help.Header1 = "Clave"
                        Help.Header2 = "NombreCorto"
                        Help.TableName = book.HeaderTableName
                        ' For example, an eBank book id of 12 gives the code AF4-12.
                        Help.Code = "AF4-" & book.Id.ToString()
                        Help.Status = CLS_TabEstInfo.eStatus.activo
                        ' The value Save returns is taken as the new help's id.
                        HelpTabEst = HelpDal.Save(Help)
                    End If
                End If
                Return HelpTabEst
            Catch ex As Exception
                Throw ex
            End Try
        End Function


#Region "Obtiene la estructura del libro y sus campos.."

        ''' <summary>
        ''' Assembles the eClient book definition: a CLS_BookInfo with folios starting at 1, the
        ''' current global user as LastUser and the book name reused as HeaderTableName. It adds a
        ''' template whose fields come from ClientsFieldCollection and whose Version is
        ''' TemplateVersion. The result is returned as a CLS_BookStructure with the assembly name
        ''' and a fixed description. The book itself is not saved here, but ClientsFieldCollection
        ''' can still create the bank help record.
        ''' </summary>
        Public Overloads Function GetClientsBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim BookDescription As String = "Book para almacenar los datos de las empresas clientes."
                Dim Book As New CLS_BookInfo()
                Dim Template As CLS_Template
                With Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' Taken from the global user at the moment of the call.
                    .LastUser = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                    .Name = BookName
                    .Description = "Clientes"
                    .HeaderTableName = BookName
                    .Status = CLS_BookInfo.eStatus.Activo
                    ' The process name and parameter template are stored as given; this class
                    ' neither runs nor expands them.
                    .MandatoryProcess = "SINF.EXE"
                    .MandatoryParameters = "&USR &PASS PA C &NUM_DOC"
                End With

                ' A fresh field collection is built on every call, so two returned structures
                ' never share field objects.
                Template = New CLS_Template()
                With Template
                    .Description = BookName
                    .Fields = ClientsFieldCollection()
                    .Version = TemplateVersion
                End With

                Return New CLS_BookStructure(AssemblyName, Book, BookDescription, Template)


            Catch ex As Exception
                Dim msg As String = String.Format("Client.GetClientBookStruct: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

#End Region

        ''' <summary>
        ''' This and the next method return the DAL's DataTable unchanged.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return m_ClientDAL.GetSimpleHelpTable()
        End Function

        Public Function GetClientsByClave(ByVal Clave As String) As DataTable
            Return m_ClientDAL.GetClientsByClave(Clave)
        End Function

        ''' <summary>
        ''' Passes the filter object to the DAL. On failure the message is written to the console
        ''' and the same exception object is rethrown. The caller therefore gets either the DAL's
        ''' list or an exception, never the initial Nothing from a failed call.
        ''' </summary>
        Public Function FindBy(Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)
            Dim ltsClientes As List(Of CLS_ClientInfo) = Nothing
            Try
                ltsClientes = m_ClientDAL.FindBy(Client)
            Catch ex As Exception
                Console.WriteLine(String.Format("Clients.FindBy: {0}", ex.Message))
                Throw ex
            End Try
            Return ltsClientes
        End Function

        ''' <summary>
        ''' Same as the overload above, but the CLS_SqlCommandWithTransaction is passed through so
        ''' the DAL runs the search with it.
        ''' </summary>
        Public Function FindBy(Client As CLS_ClientInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ClientInfo)
            Dim ltsClientes As List(Of CLS_ClientInfo) = Nothing
            Try
                ltsClientes = m_ClientDAL.FindBy(Client, Transaction)
            Catch ex As Exception
                Console.WriteLine(String.Format("Clients.FindBy: {0}", ex.Message))
                Throw ex
            End Try
            Return ltsClientes
        End Function

        ''' <summary>
        ''' Hands the rows to the DAL and returns its Boolean result.
        ''' </summary>
        Public Function UpdateClientTree(ByVal Rows() As DataRow) As Boolean
            Return m_ClientDAL.UpdateClientTree(Rows)
        End Function


        ''' <summary>
        ''' Derives the next four-digit client code from the last key in column clave of
        ''' dbEmpresasENC, passing the filter num_doc &gt; 0. It uses the system connection string
        ''' from global configuration, not m_ClientDAL. A DBNull key yields 0001, and a numeric key
        ''' is incremented and zero-padded, so 41 gives 0042. A result of 10000 or more, or a
        ''' non-numeric key, leaves NextCode as Nothing, which is then returned. A Nothing key
        ''' throws, and the Catch rewraps it with a prefixed message.
        ''' </summary>
        Public Shared Function GetNextClientCode() As String
            Dim NextCode As String = Nothing
            Try
                ' Kept as Object so the branches below can tell Nothing, DBNull, numeric and other
                ' values apart.
                Dim LastClientKey As Object = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLFunctions.GetLastAssignedKey("dbEmpresasENC", "clave", "num_doc > 0",
                                                                                                             LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                Dim NextClientKey As Integer
                ' A Nothing key is the only case here that raises its own exception.
                If LastClientKey IsNot Nothing Then
                    If IsDBNull(LastClientKey) Then
                        NextCode = "0001"
                    ElseIf IsNumeric(LastClientKey) Then
                        ' CInt on a stored code such as 0041 gives 41, so leading zeros in the
                        ' stored key do not affect the increment.
                        NextClientKey = CInt(LastClientKey) + 1
                        ' 9999 + 1 = 10000 fails this test, so once 9999 has been assigned the
                        ' method returns Nothing instead of a code.
                        If NextClientKey < 10000 Then
                            NextCode = NextClientKey.ToString("0000")
                        End If
                    Else

                    End If
                Else
                    Throw New Exception("No pude obtener la clave a asignar en la empresa.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("ClientBAL.GetNextClientCode: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            ' Reached only when the Try completes; on any failure the Catch has already thrown.
            Return NextCode
        End Function

        ''' <summary>
        ''' Hands all twelve search criteria to the DAL in the same order. Whether an empty string
        ''' or a zero id means no filter is decided by the DAL.
        ''' </summary>
        Public Function GetSimpleSearchTable(ByVal ComercialName As String, ByVal RFC As String, ByVal Code As String, CoreBusinessId As Integer, ExecutiveId As Integer,
                                             MarketSegmentId As Integer, StatusId As Integer, ContactName As String, CountryId As Integer,
                                             StateId As Integer, Phone As String, CampainId As Integer) As DataTable
            Return m_ClientDAL.GetSimpleSearchTable(ComercialName, RFC, Code, CoreBusinessId, ExecutiveId, MarketSegmentId, StatusId, ContactName, CountryId, StateId,
                                                    Phone, CampainId)
        End Function

        ''' <summary>
        ''' This and the two reports below pass their parameters to the DAL unchanged and return its
        ''' DataTable.
        ''' </summary>
        Public Function GetClientTreeProduction(ByVal HotelId As Integer, InitialDate As DateTime, FinalDate As DateTime) As DataTable
            Return m_ClientDAL.GetClientTreeProduction(HotelId, InitialDate, FinalDate)
        End Function

        Public Function GetSimpleTreeReport() As DataTable
            Return m_ClientDAL.GetSimpleTreeReport()
        End Function

        Public Function GetStatisticReport(ByVal CloseDate As Date, ByVal HotelId As Integer, StatCode1 As String, StatCode2 As String) As DataTable
            Return m_ClientDAL.GetStatisticReport(CloseDate, HotelId, StatCode1, StatCode2)
        End Function

        ''' <summary>
        ''' Returns the default integrador, creating it with its subset link and contacts page when
        ''' it does not exist yet. An existing record counts only if its Id is positive; otherwise
        ''' the eClient book must exist. The schedule is fetched first because its Id goes into the
        ''' integrador before the first Save. The subset link and contacts page need the saved
        ''' integrador's Id, so they must come after that Save. Returns Nothing when the eClient
        ''' book is missing.
        ''' </summary>
        Public Function GetOrCreateDefaultIntegrador() As CLS_IntegradorConfigInfo

            Dim Integrador As CLS_IntegradorConfigInfo = Nothing

            Dim IntegradorBal As New CLS_IntegradorConfigBAL

            ' The lookup is by the integrador code, not by an id.
            Dim ObjIntegrador As CLS_IntegradorConfigInfo = IntegradorBal.GetEntityObject(m_DefaultIntegradorCode)

            If ObjIntegrador IsNot Nothing AndAlso ObjIntegrador.Id > 0 Then
                Integrador = ObjIntegrador
            Else
                Dim BooksBAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                Dim BookId As Integer = BooksBAL.GetId(Client.BookName)
                If BookId > 0 Then
                    ' Needs the Agenda_Sistema book. Without it GetOrCreateDefaultSchedule returns
                    ' Nothing, and the integrador is saved without a schedule and with UsarAgenda False.
                    Dim Schedule As CLS_ScheduleConfigInfo = GetOrCreateDefaultSchedule()
                    ' A record returned with Id 0 is reused and filled in rather than replaced, so
                    ' any values it carries that are not set below are kept.
                    If ObjIntegrador Is Nothing Then ObjIntegrador = New CLS_IntegradorConfigInfo
                    With ObjIntegrador
                        .BookId = BookId
                        .Clave = Client.m_DefaultIntegradorCode
                        .Descripcion = "Integrador default del sistema para ver los clientes."
                        .Nombre = "Integrador Clientes"
                        ' UsarAgenda is True exactly when a schedule was found or created and its
                        ' Id copied into ScheduleId.
                        If Not Schedule Is Nothing Then .ScheduleId = Schedule.Id
                        .UsarAgenda = Not Schedule Is Nothing
                    End With

                    ' The Id returned by Save is written back onto the object, and the subset link
                    ' and contacts page below are keyed on it.
                    ObjIntegrador.Id = IntegradorBal.Save(ObjIntegrador)

                    'Create integrador's subset
                    Dim Subset As CLS_SubsetInfo = GetOrCreateDefaultSubset()
                    ' Subset is used without a Nothing check. GetOrCreateDefaultSubset returns
                    ' Nothing only when the eClient book id is not positive, which the check above
                    ' has already excluded. The subset link is saved each time this branch runs,
                    ' with no prior lookup, unlike the contacts page.
                    Dim integradorSubsetBAL As New CLS_SubConjuntosIntegradorBAL
                    Dim integradorSubset As New CLS_SubConjuntosIntegradorInfo With {
                        .IntegradorId = ObjIntegrador.Id,
                        .SubconjuntoId = Subset.Id,
                        .SubconjuntoName = Subset.Title
                    }
                    integradorSubsetBAL.Save(integradorSubset)

                    ' The contacts page is optional; without an eEndUser book, the integrador is
                    ' still returned without it.
                    Dim contactsBookId = BooksBAL.GetId("eEndUser")
                    If contactsBookId > 0 Then
                        Dim integradorPageBAL As New CLS_IntegradorPestanasBAL
                        Dim integradorPage As New CLS_IntegradorPestanasInfo With {
                            .BookId = contactsBookId,
                            .IdConfiguracion = ObjIntegrador.Id
                        }
                        ' The same object serves first as the FindBy filter, holding only BookId
                        ' and IdConfiguracion, and then, if nothing matches, is completed and
                        ' saved. A page already linked to this integrador and book is therefore
                        ' not added twice.
                        Dim lstEntityPages = integradorPageBAL.FindBy(integradorPage)
                        ' Nothing and an empty list are handled alike.
                        If lstEntityPages Is Nothing OrElse lstEntityPages.Count <= 0 Then
                            With integradorPage
                                .BookId = contactsBookId
                                .IdConfiguracion = ObjIntegrador.Id
                                .OrderIndex = 1
                                .PageDescription = "Pestaña de creación de contactos de los clientes."
                                .PageName = "Contactos"
                                .RelationFieldName = "ClientId"
                                .RelationType = CLS_IntegradorPestanasInfo.eRelationType.Padre_Hijo
                            End With
                            integradorPageBAL.Save(integradorPage)
                        End If
                    End If
                    Integrador = ObjIntegrador
                Else
                End If
            End If
            Return Integrador
        End Function

        ''' <summary>
        ''' Finds the schedule by m_DefaultScheduleCode, and any non-Nothing result is returned as
        ''' it is, without an Id check. Otherwise it needs the Agenda_Sistema book and builds a
        ''' schedule whose Help1Id comes from GetOrCreateHelp, so creating the schedule can also
        ''' create the company help. It then saves the schedule and stores the returned Id. Returns
        ''' Nothing when that book is missing.
        ''' </summary>
        Public Function GetOrCreateDefaultSchedule() As CLS_ScheduleConfigInfo
            Dim Schedule As CLS_ScheduleConfigInfo = Nothing
            Dim ScheduleBal As New CLS_ScheduleConfigBAL()
            Dim ObjSchedule As CLS_ScheduleConfigInfo = ScheduleBal.GetScheduleConfig(m_DefaultScheduleCode)
            If ObjSchedule IsNot Nothing Then
                Schedule = ObjSchedule
            Else
                Dim BooksBAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                ' The schedule belongs to the Agenda_Sistema book, not to eClient, and is not
                ' created at all when that book's id is not positive.
                Dim BookId As Integer = BooksBAL.GetId("Agenda_Sistema")
                If BookId > 0 Then
                    ObjSchedule = New CLS_ScheduleConfigInfo
                    With ObjSchedule
                        .BookId = BookId
                        .Code = m_DefaultScheduleCode
                        .Description = "Agenda que permite llevar los seguimientos a los clientes."
                        ' If GetOrCreateHelp returns 0 because the eClient book is missing, the
                        ' schedule is saved with Help1Id 0.
                        .Help1Id = Client.GetOrCreateHelp()
                        .Name = "Seguimiento a Clientes"
                        .EsAvanzada = "N"
                    End With

                    ObjSchedule.Id = ScheduleBal.Save(ObjSchedule)
                    Schedule = ObjSchedule
                Else
                End If
            End If
            Return Schedule
        End Function

        Public Function GetOrCreateDefaultSubset() As CLS_SubsetInfo
            Dim Subset As CLS_SubsetInfo = Nothing
            Dim SubsetBal As New InternalBooks.CLS_SubSet()
            Dim ObjSubset As CLS_SubsetInfo = SubsetBal.GetSubSetConfiguration(m_DefaultSubsetCode)

            If ObjSubset IsNot Nothing Then
                Subset = ObjSubset
            Else
                Dim BooksBAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                Dim BookId As Integer = BooksBAL.GetId(Client.BookName)
                If BookId > 0 Then
                    ObjSubset = New CLS_SubsetInfo
                    With ObjSubset
                        .AllowEdit = True
                        .AllowNew = True
                        .Code = m_DefaultSubsetCode
                        .DisplayEmailButton = True
                        .DisplayExcelButton = True
                        .DisplayPreviewButton = True
                        .SourceId = BookId
                        .SourceType = CLS_SubsetInfo.eSubSetSourceType.Documental
                        .Title = "Todos los Clientes"
                    End With

                    ' The Id from Save is copied onto the object before it is returned, which
                    ' GetOrCreateDefaultIntegrador relies on when it links the subset.
                    ObjSubset.Id = SubsetBal.Save(ObjSubset)
                    Subset = ObjSubset
                Else
                End If
            End If
            Return Subset
        End Function

        'Create client account 
        Public Shared Sub cxcCampo_CveCtaContable()
            ' Points the template's CveCtaContable field at an existing help described as
            ' AYUDA-eCuentas(Nivel8) and makes the field visible. The help is only looked up,
            ' never created; if it is absent, aHelpId stays 0 and nothing changes. Unlike
            ' VerifyHelpinFields, this overwrites any HelpId the field already has. The book and
            ' help lookups run before the Try, so failures there propagate directly.
            Dim bookBal As New CLS_Book
            Dim oBook As CLS_BookInfo = bookBal.GetBook(Client.BookName)

            '01 CveCtaContable
            Dim CveCtaContableField As New CLS_Template_Fields
            Dim aHelpId As Integer = 0
            Dim aHelpIDCta As New CLS_HELP
            Dim aHelpInfoCta As New CLS_TabEstInfo
            ' The account help is matched by Description only, and the first match wins.
            aHelpInfoCta.Description = "AYUDA-eCuentas(Nivel8)"
            Dim aTable8Cta As List(Of CLS_TabEstInfo) = aHelpIDCta.FindBy(aHelpInfoCta)
            If aTable8Cta IsNot Nothing AndAlso aTable8Cta.Count > 0 Then
                aHelpId = aTable8Cta.Item(0).Id
            End If
            Try
                If aHelpId > 0 Then
                    CveCtaContableField.FieldName = "CveCtaContable"
                    CveCtaContableField.SectionType = "E"
                    CveCtaContableField.TemplateId = oBook.TemplateId
                    Dim aFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(CveCtaContableField)
                    If aFields IsNot Nothing AndAlso aFields.Count > 0 Then
                        CveCtaContableField = aFields(0)
                        CveCtaContableField.HelpId = aHelpId
                        ' Clears the Hide = True that ClientsFieldCollection gives this field.
                        CveCtaContableField.Hide = False
                        CveCtaContableField.Save()
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        ''' <summary>
        ''' Calls a shared DAL method, so it uses neither an instance's m_ClientDAL nor its
        ''' ConnectionString.
        ''' </summary>
        Public Shared Function cxc_ObtenClientesSinCuenta() As DataTable
            Return CLS_ClientDAL.cxc_ObtenClientesSinCuenta()
        End Function

    End Class
End Namespace
