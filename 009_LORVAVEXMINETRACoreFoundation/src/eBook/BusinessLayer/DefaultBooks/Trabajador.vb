' Defines the eTrabajador book as a business layer over CLS_TrabajadorDAL. It forwards record
' reads, saves, searches and reports to the DAL, and adds setup routines that build the book's
' field template and create its supporting configuration rows on demand. Each setup step looks its
' item up by a fixed code or description and inserts it only when the lookup finds nothing.
' GetOrCreateDefaultIntegrador drives the chain: it needs the book registered under BookName,
' pulls in the default schedule (which in turn ensures the company help) and the default subset,
' then links them to the integrator. VerifyHelpinFields attaches country and state helps to the
' template's IdPais and IdEstado fields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Each instance owns one CLS_TrabajadorDAL, and every instance data method delegates to it, so
    ''' the connection string set through ConnectionString applies to all of them. The Shared
    ''' members never touch that DAL. They build their own CLS_Book, CLS_HELP or SQLFunctions calls
    ''' instead.
    ''' </summary>
    Public Class Trabajador
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' This name is the key for CLS_Book.GetId and GetBook and the template's description. The
        ''' help, subset and integrator setup all skip creation when no book is registered under
        ''' exactly this name.
        ''' </summary>
        Public Const BookName As String = "eTrabajador"
        ''' <summary>
        ''' Created once in New and never reassigned, so every delegating method shares the same DAL
        ''' object and its connection string.
        ''' </summary>
        Private m_TrabajadorDAL As CLS_TrabajadorDAL
        ''' <summary>
        ''' Fixed lookup code for the default integrator. GetOrCreateDefaultIntegrador searches by
        ''' it first and stamps it as Clave on creation, which lets the next call find the saved row
        ''' instead of creating another.
        ''' </summary>
        Public Const m_DefaultIntegradorCode As String = "eIntegradorTrabajador"
        ''' <summary>
        ''' Code for the default subset. GetOrCreateDefaultSubset looks it up with
        ''' GetSubSetConfiguration and writes it as Code when it has to create the subset.
        ''' </summary>
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoTrabajador"
        ''' <summary>
        ''' Code for the default schedule. GetOrCreateDefaultSchedule fetches by it with
        ''' GetScheduleConfig and stores it as Code on creation.
        ''' </summary>
        Public Const m_DefaultScheduleCode As String = "eAgendaTrabajador"
        ''' <summary>
        ''' Copied into the template's Version by GetClientsBookStructure, so the template built
        ''' from ClientsFieldCollection carries this value.
        ''' </summary>
        Public Const TemplateVersion As String = "4.1.5.8"


        ''' <summary>
        ''' Returns the same constant the Shared setup code uses, so the base class and this class
        ''' resolve the book by one identical name.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Has no storage of its own. Both get and set go straight to m_TrabajadorDAL, which is why
        ''' the field must exist before this is touched. The constructor guarantees that.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_TrabajadorDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_TrabajadorDAL.ConnectionString = Value
            End Set
        End Property

        Public Sub New()
            ' Creating the DAL here lets every instance member use m_TrabajadorDAL without a null
            ' check.
            m_TrabajadorDAL = New CLS_TrabajadorDAL
        End Sub

        ''' <summary>
        ''' Attaches lookup helps to the template's country and state fields. Each field is found by
        ''' name, section "E" and this book's template id, and a help is attached only while HelpId
        ''' is still 0. Fields already configured are therefore left alone, and repeated runs save
        ''' nothing. The country step comes first because the state field is then pointed at IdPais
        ''' as its parent.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            ' Country.GetOrCreateHelp runs before any field lookup, so the country help is ensured
            ' even when the template turns out to have no IdPais field.
            Try
                'Se trata del pais
                Dim lid As Integer = Country.GetOrCreateHelp
                Dim lbooks As New CLS_Book
                ' GetBook resolves this book's registration by name. Its TemplateId scopes both
                ' field searches below to this book's template only.
                Dim lbook As CLS_BookInfo = lbooks.GetBook(BookName)
                ' The new object acts as a search example. The FieldName, SectionType and
                ' TemplateId set on it are the criteria handed to FindBy.
                Dim ltemplate_fields As New CLS_Template_Fields
                ltemplate_fields.FieldName = "IdPais"
                ltemplate_fields.SectionType = "E"
                ltemplate_fields.TemplateId = lbook.TemplateId
                Dim lcoll As CLS_Template_Field_Collection
                lcoll = CLS_Template_Fields.FindBy(ltemplate_fields)
                ' A Nothing or empty result means the template lacks the field, and the step is
                ' skipped without error. When several fields match, only the first is updated.
                If Not lcoll Is Nothing AndAlso lcoll.Count > 0 Then
                    ltemplate_fields = lcoll(0)
                    ' Only a field whose HelpId is 0 is changed, so a help already chosen for it
                    ' is never overwritten here.
                    If ltemplate_fields.HelpId = 0 Then
                        ltemplate_fields.HelpId = lid
                        ltemplate_fields.Save()
                    End If
                End If
                'Se trata del estado
                Dim lidest As Integer = State.GetOrCreateHelp
                ' A fresh search object is built for the state lookup, so none of the values
                ' loaded from the country field are carried into these criteria.
                ltemplate_fields = New CLS_Template_Fields
                ltemplate_fields.FieldName = "IdEstado"
                ltemplate_fields.SectionType = "E"
                ltemplate_fields.TemplateId = lbook.TemplateId
                lcoll = CLS_Template_Fields.FindBy(ltemplate_fields)
                If Not lcoll Is Nothing AndAlso lcoll.Count > 0 Then
                    ltemplate_fields = lcoll(0)
                    If ltemplate_fields.HelpId = 0 Then
                        ' The state field gets IdPais as its parent and State.CountryIdField as
                        ' its filter column, tying the state help to the country field handled
                        ' above.
                        ltemplate_fields.ParentField = "IdPais"
                        ltemplate_fields.FilterField = DataLayer.DefaultBooks.State.CountryIdField
                        ltemplate_fields.HelpId = lidest
                        ltemplate_fields.Save()
                    End If
                End If

            Catch ex As Exception
                ' Any failure is written to the console and rethrown as a plain Exception whose
                ' message is the label plus the original message. The original exception is not
                ' attached as an inner exception, so its type and stack are not passed on.
                Dim lstrError As String = String.Format("CompanyInfo.VerifyHelpinFields: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the id of the company help row whose Description is "AYUDA-Empresas", inserting
        ''' it when the description search finds nothing. The row shows NombreComercial under the
        ''' header "Empresa", reading from this book's header table. When GetId gives 0 or less, no
        ''' Return is reached and the function yields 0, the Integer default.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Dim lbooks As New CLS_Book
            Dim lBookId As Integer = lbooks.GetId(BookName)
            Dim lTableName As String = GetHeaderTableName(BookName)
            If lBookId > 0 Then
                Dim ldal As New eBOOK.DataLayer.CLS_HELP
                Dim lval As New CLS_TabEstInfo
                lval.Description = "AYUDA-Empresas"
                ' The search uses Description alone, so that text works as the key for this help.
                ' Changing it would make the next call insert a second row.
                Dim lcoll As List(Of CLS_TabEstInfo) = ldal.FindBy(lval)
                If Not lcoll Is Nothing AndAlso lcoll.Count > 0 Then
                    ' If several rows share the description, the first one returned is used.
                    Return lcoll(0).Id
                Else
                    ' Display fields are filled only on the insert path. The search object itself
                    ' becomes the new row, so its Description is already set.
                    lval.Field1 = "NombreComercial"
                    ' The code is the fixed prefix joined to the book id; a book id of 7 gives
                    ' "AF4-7".
                    lval.Code = String.Format("AF4-{0}", lBookId.ToString)
                    lval.Header1 = "Empresa"
                    lval.TableName = lTableName
                    ' Insert's return value is handed back directly as the help id.
                    Return ldal.Insert(lval)
                End If
            Else

            End If
        End Function


        ''' <summary>
        ''' Follows the same find-or-insert pattern as GetOrCreateHelp, but is keyed by the
        ''' description "AYUDA-Empresas2" and shows two columns, RFC then NombreComercial. It builds
        ''' the same "AF4-" plus book id code, so both helps get the same Code and only Description
        ''' tells them apart. An unregistered book again ends in 0.
        ''' </summary>
        Public Shared Function GetOrCreateRFCHelp() As Integer
            Try
                Dim lbooks As New CLS_Book
                Dim lBookId As Integer = lbooks.GetId(BookName)
                Dim lTableName As String = GetHeaderTableName(BookName)
                If lBookId > 0 Then
                    Dim ldal As New eBOOK.DataLayer.CLS_HELP
                    Dim lval As New CLS_TabEstInfo
                    lval.Description = "AYUDA-Empresas2"
                    Dim lcoll As List(Of CLS_TabEstInfo) = ldal.FindBy(lval)
                    If Not lcoll Is Nothing AndAlso lcoll.Count > 0 Then
                        Return lcoll(0).Id
                    Else
                        lval.Field1 = "RFC"
                        lval.Field2 = "NombreComercial"
                        lval.Code = String.Format("AF4-{0}", lBookId.ToString)
                        lval.Header1 = "RFC"
                        lval.Header2 = "Nombre Comercial"
                        lval.TableName = lTableName
                        Return ldal.Insert(lval)
                    End If
                Else

                End If
            Catch ex As Exception
                Dim lstrError As String = String.Format("Client.GetOrCreateHelp: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
        End Function

        ''' <summary>
        ''' Direct pass-through. The result is the same CLS_ClientInfo entity that Save and FindBy
        ''' take.
        ''' </summary>
        Public Function GetTrabajador(ByVal Id As Long) As CLS_ClientInfo
            Return m_TrabajadorDAL.GetTrabajador(Id)
        End Function

        ''' <summary>
        ''' Permite guardar un cliente en la base de datos.
        ''' </summary>
        ''' <param name="Client"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal Client As CLS_ClientInfo) As Integer
            ' An Id of 0 marks a new record and goes to Insert; any other Id, negative ones
            ' included, goes to Update. The integer from either DAL call is returned unchanged. A
            ' Nothing argument raises an exception that the Catch below wraps again, so the caller
            ' sees the message prefixed with "Client.Save:".
            Try
                If Not Client Is Nothing Then
                    With Client
                        If .Id = 0 Then
                            Return m_TrabajadorDAL.Insert(Client)
                        Else
                            Return m_TrabajadorDAL.Update(Client)
                        End If
                    End With
                Else
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                Dim lstrError As String = String.Format("Client.Save: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
        End Function

        ''' <summary>
        ''' Builds in memory the full list of field definitions for the book's template. Nothing is
        ''' saved here; GetClientsBookStructure hands the list to a CLS_Template. Every field uses
        ''' section "E". Visible fields sit in a left column at Coord_X 0 and a right column at 325.
        ''' Most hidden fields are stacked in a column at Coord_X 538.
        ''' </summary>
        Public Shared Function ClientsFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim lcoll As New CLS_Template_Field_Collection
                ' Each block below assigns a new CLS_Template_Fields before setting properties, so
                ' every entry added is its own instance. Reusing one object would add the same
                ' reference again and again.
                Dim lfield As New CLS_Template_Fields

                ''HIDDEN FIELDS!
                lfield = New CLS_Template_Fields
                ' These three hidden text fields share BaseField 1, zero coordinates and TabIndex
                ' 0. RFC, added next, also takes BaseField 1.
                With lfield
                    .BaseField = 1
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Desc Departamento"
                    .FieldName = "DescDepartamento"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                lcoll.Add(lfield)
                lfield = New CLS_Template_Fields
                With lfield
                    .BaseField = 1
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Departamento"
                    .FieldName = "Departamento"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                lcoll.Add(lfield)
                lfield = New CLS_Template_Fields
                With lfield
                    .BaseField = 1
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Desc Cta Contable"
                    .FieldName = "DescCtaContable"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 255
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = True
                End With
                lcoll.Add(lfield)

                'RFC
                lfield = New CLS_Template_Fields
                ' RFC is mandatory, limited to 20 characters and tagged with the special
                ' validation named PersonaFisica_RFC. It is also the first column of the help
                ' created by GetOrCreateRFCHelp.
                With lfield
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
                    .SpecialValidation = "PersonaFisica_RFC"
                    .TabIndex = 0
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'Nombre Comercial
                lfield = New CLS_Template_Fields
                ' NombreComercial is the column shown by both help rows built in this class.
                ' Renaming this field would leave those helps pointing at a field name the
                ' template no longer has.
                With lfield
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 20
                    .Description = "Nombre Comercial"
                    .Documentation = "Nombre Comercial de la compania"
                    .FieldName = "NombreComercial"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                    .Width = 437
                End With
                lcoll.Add(lfield)
                'Razon Social
                lfield = New CLS_Template_Fields
                ' BaseField is set only on these leading fields (1, 0 and 2). From Calle onward no
                ' block sets it, so those fields keep whatever the class defaults to.
                With lfield
                    .BaseField = 2
                    .Coord_X = 0
                    .Coord_Y = 40
                    .Description = "Razon Social"
                    .Documentation = "Razon Social de la compania"
                    .FieldName = "RazonSocial"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                    .Width = 437
                End With
                lcoll.Add(lfield)
                'CALLE
                lfield = New CLS_Template_Fields
                ' Visible fields step down Coord_Y by 20 and TabIndex by 4. TabIndex does not
                ' follow the order of adding: NoExterior is added before NoInterior yet has 32
                ' against 24.
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 60
                    .Description = "Calle"
                    .Documentation = "Calle"
                    .FieldName = "Calle"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 80
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                    .Width = 437
                End With
                lcoll.Add(lfield)
                'NO EXTERIOR
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 325
                    .Coord_Y = 120
                    .Description = "No. Exterior"
                    .Documentation = "Numero Exterior"
                    .FieldName = "NoExterior"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 30
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'NO INTERIOR
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 325
                    .Coord_Y = 100
                    .Description = "No. Interior"
                    .Documentation = "Numero Interior"
                    .FieldName = "NoInterior"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 30
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'REFERENCIA
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 80
                    .Description = "Referencia"
                    .Documentation = "Referencia"
                    .FieldName = "Referencia"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 60
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                    .Width = 437
                End With
                lcoll.Add(lfield)
                'COLONIA
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 100
                    .Description = "Colonia"
                    .Documentation = "Colonia"
                    .FieldName = "Colonia"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 80
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                    .Width = 200
                End With
                lcoll.Add(lfield)
                'LOCALIDAD
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 120
                    .Description = "Localidad"
                    .Documentation = "Localidad"
                    .FieldName = "Localidad"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 60
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                    .Width = 200
                End With
                lcoll.Add(lfield)
                'MUNICIPIO
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 140
                    .Description = "Municipio"
                    .Documentation = "Municipio"
                    .FieldName = "Municipio"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 60
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                    .Width = 200
                End With
                lcoll.Add(lfield)
                'ESTADO
                lfield = New CLS_Template_Fields
                ' Estado and Pais here are free text. The numeric IdPais and IdEstado further down
                ' are the fields VerifyHelpinFields attaches helps to.
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 160
                    .Description = "Estado"
                    .Documentation = "Estado"
                    .FieldName = "Estado"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 60
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 44
                    .Width = 200
                End With
                lcoll.Add(lfield)
                'PAIS
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 180
                    .Description = "Pais"
                    .Documentation = "Pais"
                    .FieldName = "Pais"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 60
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 52
                    .Width = 200
                End With
                lcoll.Add(lfield)
                'Codgo Postal
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 325
                    .Coord_Y = 140
                    .Description = "Codigo Postal"
                    .Documentation = "Codigo Postal"
                    .FieldName = "CodigoPostal"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 10
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'TELEFONO
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 325
                    .Coord_Y = 160
                    .Description = "Telefono"
                    .Documentation = "Telefono"
                    .FieldName = "Telefono"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 48
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'FAX
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 325
                    .Coord_Y = 180
                    .Description = "Fax"
                    .Documentation = "Fax"
                    .FieldName = "Fax"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 56
                    .Width = 112
                End With
                lcoll.Add(lfield)
                'EMAIL
                lfield = New CLS_Template_Fields
                ' Email is mandatory and allows up to 500 characters, the longest Length of any
                ' field in this list.
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 201
                    .Description = "Email"
                    .Documentation = "Email"
                    .FieldName = "Email"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 60
                    .Width = 437
                End With
                lcoll.Add(lfield)
                'WEB
                lfield = New CLS_Template_Fields
                ' Web and Observaciones are hidden but keep the left column and a width of 500.
                ' Both sit at Coord_Y 320.
                With lfield
                    .Coord_X = 0
                    .Coord_Y = 320
                    .Description = "Web"
                    .Documentation = "Web"
                    .FieldName = "Web"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 60
                    .Width = 500
                    .Hide = True
                End With
                lcoll.Add(lfield)
                'Observaciones
                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                ''HIDDEN FIELDS!
                lfield = New CLS_Template_Fields
                ' The hidden block at Coord_X 538 steps Coord_Y by 20 from 0 to 320, while
                ' TabIndex rises from 65 to 130.
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                ' Clave is hidden, read-only and limited to 4 characters, the same width as the
                ' zero-padded strings GetNextClientCode produces.
                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                ' The numeric hidden fields carry a DefaultValue: ParentId and the other id fields
                ' default to 0, and IsActive defaults to 1. The RFCType documentation records 0 as
                ' national and 1 as foreign.
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 60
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                ' IdPais and IdEstado are the names VerifyHelpinFields searches for in section
                ' "E". Renaming either would make that method find nothing and skip it. Unlike the
                ' other numeric fields, whose Length is 50, these two use 0.
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 180
                    .Description = "Pais"
                    .Documentation = "Pais en donde esta el domicilio Fiscal."
                    .FieldName = "IdPais"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 0
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 110
                End With
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 200
                    .Description = "Estado"
                    .Documentation = "Estado del domicilio fiscal de la empresa."
                    .FieldName = "IdEstado"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 0
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 115
                End With
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 220
                    .Description = "Telefono 2"
                    .Documentation = "Segundo Telefono de la empresa."
                    .FieldName = "Telefono2"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 120
                End With
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)


                ' CveCtaContable, RefCliente and cxpFormaPago use the field type CLAVE rather than
                ' TEXTO or NUMERO.
                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 260
                    .Description = "Cuenta Contable"
                    .Documentation = "CveCtaContable del producto para Catalogo de Cuentas SINF cxc."
                    .FieldName = "CveCtaContable"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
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
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 300
                    .Description = "Forma De Pago (cxp)"
                    .Documentation = "Forma de Pago hacia el Proveedor SINF cxp."
                    .FieldName = "cxpFormaPago"
                    .FieldType = "CLAVE"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 125
                End With
                lcoll.Add(lfield)

                lfield = New CLS_Template_Fields
                With lfield
                    .Coord_X = 538
                    .Coord_Y = 320
                    .Description = "Dias Credito."
                    .Documentation = "Dias de credito para el cliente."
                    .FieldName = "DiasCredito"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Hide = True
                    .Length = 50
                    .Letter = "J"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 130
                End With
                lcoll.Add(lfield)

                ' The returned collection holds 38 fields, in the order they were added.
                Return lcoll
            Catch ex As Exception
                Dim lstrError As String = String.Format("Client.ClientsFieldCollection: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
        End Function

        ''' <summary>
        ''' Assembles a new book definition. It holds a CLS_BookInfo with folios starting at 1,
        ''' Active status and the current login as LastUser, plus a template whose fields come from
        ''' ClientsFieldCollection and whose Version is TemplateVersion. It only builds objects and
        ''' saves nothing. gUsuario must be set before the call; otherwise the resulting error is
        ''' caught and wrapped.
        ''' </summary>
        Public Function GetClientsBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim lstrBookDescription As String = "Book para almacenar los datos los trabajadores"
                Dim lBook As New CLS_BookInfo
                With lBook
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Trabajador"
                    .Status = CLS_BookInfo.eStatus.Active
                End With
                Dim ltemplate As New CLS_Template
                With ltemplate
                    .Description = BookName
                    .Fields = ClientsFieldCollection()
                    .Version = TemplateVersion
                End With
                Return New CLS_BookStructure(AssemblyName, lBook, lstrBookDescription, ltemplate)
            Catch ex As Exception
                Dim lstrError As String = String.Format("Trabajador.GetClientBookStruct: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Pass-through to the DAL with no filtering or shaping here.
            Return m_TrabajadorDAL.GetSimpleHelpTable
        End Function

        Public Function GetClientsByClave(ByVal Clave As String) As DataTable
            ' The Clave text goes to the DAL unchanged. Any matching rules, such as exact or
            ' partial, are applied there.
            Return m_TrabajadorDAL.GetClientsByClave(Clave)
        End Function

        ''' <summary>
        ''' Unlike the other wrappers here, this one logs and then rethrows the same exception
        ''' object. Callers therefore get the DAL's exception type and message without a prefix.
        ''' </summary>
        Public Function FindBy(ByVal Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)
            Dim Clients As List(Of CLS_ClientInfo) = Nothing
            Try
                Clients = m_TrabajadorDAL.FindBy(Client)
            Catch ex As Exception
                Console.WriteLine(String.Format("Clients.FindBy: {0}", ex.Message))
                Throw ex
            End Try
            Return Clients
        End Function

        Public Function UpdateTrabajadorTree(ByVal Rows() As DataRow) As Boolean
            ' The rows are handed to the DAL as given, and its Boolean result is returned
            ' unchanged.
            Return m_TrabajadorDAL.UpdateTrabajadorTree(Rows)
        End Function
        ''' <summary>
        ''' Derives the next four-digit code from the last key in column clave of dbEmpresasENC,
        ''' counting only rows where num_doc &gt; 0. It is Shared and uses
        ''' CONFIG.SystemConnectionString, not this class's ConnectionString. A DBNull key starts
        ''' the sequence at "0001". A Nothing result from the query is treated as failure and
        ''' thrown.
        ''' </summary>
        Public Shared Function GetNextClientCode() As String
            Dim lstrNextCode As String = Nothing
            Try
                Dim lLastKey As Object = SQLFunctions.GetLastAssignedKey("dbEmpresasENC", "clave", "num_doc > 0", CONFIG.SystemConnectionString)
                If Not lLastKey Is Nothing Then
                    If IsDBNull(lLastKey) Then
                        lstrNextCode = "0001"
                    ElseIf IsNumeric(lLastKey) Then
                        ' CInt accepts numeric text as well as numbers, so a key of "0041" becomes
                        ' 41 and yields "0042". At "9999" the sum reaches 10000, fails the test,
                        ' and the method returns Nothing.
                        If CInt(lLastKey) + 1 < 10000 Then
                            lstrNextCode = (CInt(lLastKey) + 1).ToString("0000")
                        End If
                    Else
                        ' el ultimo no tiene numeros, preguntar por los numeros..
                    End If
                Else
                    Throw New Exception("No pude obtener la clave a asignar en la empresa.")
                End If
            Catch ex As Exception
                Dim lstrError As String = String.Format("ClientBAL.GetNextClientCode: {0}", ex.Message)
                Console.WriteLine(lstrError)
                Throw New Exception(lstrError)
            End Try
            Return lstrNextCode
        End Function

        ''' <summary>
        ''' All twelve filters go to the DAL unchanged and in the same order. No filter is checked
        ''' or defaulted here, so any handling of empty text or zero ids happens in the DAL.
        ''' </summary>
        Public Function GetSimpleSearchTable(ByVal ComercialName As String, ByVal RFC As String, ByVal Code As String, ByVal CoreBusinessId As Integer, ByVal ExecutiveId As Integer, ByVal MarketSegmentId As Integer, ByVal StatusId As Integer, ByVal ContactName As String, ByVal CountryId As Integer, ByVal StateId As Integer, ByVal Phone As String, ByVal CampainId As Integer) As DataTable
            Return m_TrabajadorDAL.GetSimpleSearchTable(ComercialName, RFC, Code, CoreBusinessId, ExecutiveId, MarketSegmentId, StatusId, ContactName, CountryId, StateId, Phone, CampainId)
        End Function

        ''' <summary>
        ''' Esta función regresa estadísticas de renta de espacios.
        ''' </summary>
        ''' <param name="HotelId">Id del hotel. -1 traerá todos los hoteles.</param>
        ''' <returns>DataTable con las estadísticas de renta.</returns>
        ''' <remarks></remarks>
        Public Function GetTrabajadorTreeProduction(ByVal HotelId As Integer, ByVal InitialDate As Date, ByVal FinalDate As Date) As DataTable
            ' Dates and hotel id are forwarded unchanged. No check that InitialDate precedes
            ' FinalDate is made at this level.
            Return m_TrabajadorDAL.GetTrabajadorTreeProduction(HotelId, InitialDate, FinalDate)
        End Function

        Public Function GetSimpleTreeReport() As DataTable
            Return m_TrabajadorDAL.GetSimpleTreeReport
        End Function

        Public Function GetStatisticReport(ByVal CloseDate As Date, ByVal HotelId As Integer, ByVal StatCode1 As String, ByVal StatCode2 As String) As DataTable
            ' Pass-through. The two statistic codes and the date are used only by the DAL.
            Return m_TrabajadorDAL.GetStatisticReport(CloseDate, HotelId, StatCode1, StatCode2)
        End Function

        ''' <summary>
        ''' Esta función regresa el integrador default creado en la instalación.
        ''' Si el integrador ya existe devuelve el integrador.
        ''' En caso de no existir lo crea, creando la agenda y el subconjunto asignado a la misma.
        ''' </summary>
        ''' <returns>Integrador de clientes</returns>
        ''' <remarks></remarks>
        Public Function GetOrCreateDefaultIntegrador() As CLS_IntegradorConfigInfo
            'integrador
            Dim lreturn As CLS_IntegradorConfigInfo = Nothing
            ' Existence is judged by the code constant. Only an integrator that comes back with a
            ' positive Id counts as present and is returned as is.
            Dim lBalIntegrador As New CLS_IntegradorConfigBAL
            Dim lIntegrador As CLS_IntegradorConfigInfo = lBalIntegrador.GetEntityObject(m_DefaultIntegradorCode)
            If Not lIntegrador Is Nothing AndAlso lIntegrador.Id > 0 Then
                Return lIntegrador
            Else
                ' no existe lo debemos de crear.
                Dim lbooks As New CLS_Book
                ' When the eTrabajador book is not registered, nothing is created, and the
                ' function ends returning Nothing.
                Dim lBookId As Integer = lbooks.GetId(BookName)
                If lBookId > 0 Then
                    ' The schedule is fetched or created first because its Id goes into ScheduleId
                    ' below. Creating it needs the Agenda_Sistema book. Without that book
                    ' GetOrCreateDefaultSchedule returns Nothing, and the integrator is saved
                    ' without a schedule and with UsarAgenda False.
                    Dim lSch As CLS_ScheduleConfigInfo = GetOrCreateDefaultSchedule()
                    ' An object found with Id 0 is kept and filled in here. Only a Nothing lookup
                    ' result gets a new instance.
                    If lIntegrador Is Nothing Then
                        lIntegrador = New CLS_IntegradorConfigInfo
                    End If
                    With lIntegrador
                        .BookId = lBookId
                        .Clave = m_DefaultIntegradorCode
                        .Descripcion = "Integrador default del sistema para ver los clientes."
                        .Nombre = "Integrador Clientes"
                        If Not lSch Is Nothing Then .ScheduleId = lSch.Id
                        .UsarAgenda = Not lSch Is Nothing
                    End With
                    ' Save's result becomes the Id, and both the subset link and the contacts tab
                    ' below use it. The integrator must therefore be saved before either of them.
                    lIntegrador.Id = lBalIntegrador.Save(lIntegrador)
                    'subconjunto..
                    Dim lsubconjuntoinfo As CLS_SubsetInfo = GetOrCreateDefaultSubset()
                    ' The link row pairs the integrator with the default subset by Id and records
                    ' the subset's Title as its name.
                    Dim lbsubio As New CLS_SubConjuntosIntegradorBAL
                    Dim lsubcint As New CLS_SubConjuntosIntegradorInfo With {
                        .IntegradorId = lIntegrador.Id,
                        .SubconjuntoId = lsubconjuntoinfo.Id,
                        .SubconjuntoName = lsubconjuntoinfo.Title
                    }
                    lbsubio.Save(lsubcint)
                    ' The contacts tab needs a book named "eEndUser". Without it the integrator is
                    ' still returned, just with no extra tab.
                    Dim lEndUserBookId As Integer = lbooks.GetId("eEndUser")
                    If lEndUserBookId > 0 Then
                        Dim itab As New CLS_IntegradorPestanasBAL
                        Dim itab_val As New CLS_IntegradorPestanasInfo With {
                            .BookId = lEndUserBookId,
                            .IdConfiguracion = lIntegrador.Id
                        }
                        ' The tab is looked up by book and integrator before saving, so running
                        ' this path again does not add a second Contacts tab. It joins the
                        ' sub-book to the integrator through the field ClientId.
                        Dim lcoll As List(Of CLS_IntegradorPestanasInfo) = itab.FindBy(itab_val)
                        If lcoll Is Nothing OrElse lcoll.Count <= 0 Then
                            ' Hay que caerle.
                            With itab_val
                                .BookId = lEndUserBookId
                                .IdConfiguracion = lIntegrador.Id
                                .OrderIndex = 1
                                .PageDescription = "Pestaña de creación de contactos de los clientes."
                                .PageName = "Contactos"
                                .RelationFieldName = "ClientId"
                                .RelationType = CLS_IntegradorPestanasInfo.eRelationType.SubBook
                            End With
                            itab.Save(itab_val)
                        End If
                    Else
                        ' no hay libro de usuarios finales.
                    End If


                    Return lIntegrador
                Else

                End If
            End If
        End Function

        ''' <summary>
        ''' Returns the schedule stored under m_DefaultScheduleCode, creating it only when a book
        ''' named "Agenda_Sistema" exists. Any non-Nothing lookup result is returned, whatever its
        ''' Id. Creating it calls GetOrCreateHelp, so the company help is ensured as a side effect
        ''' and stored as Help1Id. If eTrabajador itself is unregistered, that call yields 0 and the
        ''' schedule is saved with Help1Id 0.
        ''' </summary>
        Public Function GetOrCreateDefaultSchedule() As CLS_ScheduleConfigInfo
            Dim lreturn As CLS_ScheduleConfigInfo = Nothing
            Dim lbalagenda As New CLS_ScheduleConfigBAL
            Dim lAgenda As CLS_ScheduleConfigInfo = lbalagenda.GetScheduleConfig(m_DefaultScheduleCode)
            If Not lAgenda Is Nothing Then
                'Se encontró la agenda. regresarla..
                Return lAgenda
            Else
                ' no existe lo debemos de crear.
                Dim lbooks As New CLS_Book
                Dim lBookId As Integer = lbooks.GetId("Agenda_Sistema")
                If lBookId > 0 Then
                    'Hay que crearla. 
                    lAgenda = New CLS_ScheduleConfigInfo
                    With lAgenda
                        .BookId = lBookId
                        .Code = m_DefaultScheduleCode
                        .Description = "Agenda que permite llevar los seguimientos a los clientes."
                        .Help1Id = GetOrCreateHelp()
                        .Name = "Seguimiento a Clientes"
                    End With
                    ' The saved Id is written back so the caller can use it as ScheduleId straight
                    ' away.
                    lAgenda.Id = lbalagenda.Save(lAgenda)
                    Return lAgenda
                Else
                    ' no hay libro de agendas creado  en el sistema. 
                End If
            End If
        End Function

        Public Function GetOrCreateDefaultSubset() As CLS_SubsetInfo
            Dim lreturn As CLS_SubsetInfo = Nothing
            Dim lBal As New InternalBooks.CLS_SubSet
            Dim lSubSet As CLS_SubsetInfo = lBal.GetSubSetConfiguration(m_DefaultSubsetCode)
            If Not lSubSet Is Nothing Then
                'Se encontró el subconjunto. Regresarlo..
                Return lSubSet
            Else
                ' no existe lo debemos de crear.
                Dim lbooks As New CLS_Book
                Dim lBookId As Integer = lbooks.GetId(BookName)
                If lBookId > 0 Then
                    'Hay que crearla.
                    lSubSet = New CLS_SubsetInfo
                    With lSubSet
                        .AllowEdit = True
                        .AllowNew = True
                        .Code = m_DefaultSubsetCode
                        .DisplayEmailButton = True
                        .DisplayExcelButton = True
                        .DisplayPreviewButton = True
                        ' SourceId is the eTrabajador book id and SourceType is Documental (a book), so the
                        ' subset is built on this book's records.
                        .SourceId = lBookId
                        .SourceType = CLS_SubsetInfo.eSubSetSourceType.Documental
                        .Title = "Todos los Clientes"
                    End With
                    ' The Id is written back from Save so GetOrCreateDefaultIntegrador can store
                    ' it in the subset link.
                    lSubSet.Id = lBal.Save(lSubSet)
                    Return lSubSet
                Else
                    ' no hay libro de clientes creado en el sistema. 
                End If
            End If

        End Function
    End Class
End Namespace
