' Business layer for the eEndUser default book. It passes lookups, searches, reports and saves of
' CLS_EmployeeUserInfo records to one CLS_EndUserSupplierDAL instance, and adds its own checks on
' user names, passwords, e-mails and required fields. It also describes the book itself: it builds
' the field template and book metadata that GetEndUserBookStructure hands to CLS_BookStructure,
' and it links the book to help structures through GetOrCreateHelp and VerifyHelpinFields. Welcome
' e-mails use a stored template looked up by a fixed name; VerifyWelcomeUserEmailTemplate creates
' that template when it is missing, and SendWelcomeEmail fills its placeholders from the contact
' before sending. Every method with a Try block logs a prefixed message to the console and
' rethrows a new Exception that carries only that text.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' Overrides Book_Name and VerifyHelpinFields from CLS_BaseDefaultBook; all other members here are
''' its own and do not call into the base class.
''' </summary>
Public Class EndUserSupplier
    Inherits CLS_BaseDefaultBook
    ''' <summary>
    ''' Serves as the book's name, its header table name, its template description, the suffix of
    ''' the help description searched in GetOrCreateHelp, and the key used to find the book in
    ''' GetOrCreateHelp and VerifyHelpinFields. Books stored under any other name are not found by
    ''' these lookups.
    ''' </summary>
    Public Const BookName As String = "eEndUser"
    ''' <summary>
    ''' The SendWelcomeEmail overloads look up the welcome template by this name, and
    ''' VerifyWelcomeUserEmailTemplate creates it under the same name. They find the same stored
    ''' template only while all three use this constant.
    ''' </summary>
    Protected Const WelcomeEmailTemplateName As String = "Publecom_WelcomeUser"

#Region "    Class Variables"
    ''' <summary>
    ''' Data-access object behind every lookup, search, save and report in this class; it also holds
    ''' the connection string exposed by the ConnectionString property.
    ''' </summary>
    Private m_ContactDAL As New CLS_EndUserSupplierDAL()
    ''' <summary>
    ''' Version text stamped on the CLS_Template built in GetEndUserBookStructure.
    ''' </summary>
    Public Const TemplateVersion As String = "4.2.0.2"
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Reads and writes the DAL's connection string directly, so no separate copy has to be kept in
    ''' step. The e-mail methods also copy this value into each new CLS_EmailTemplate they create.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_ContactDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ContactDAL.ConnectionString = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    Public Sub New()
        ' Gives each new instance its own DAL; its connection string is set afterwards through the
        ' ConnectionString property.
        m_ContactDAL = New CLS_EndUserSupplierDAL()
    End Sub
#End Region

#Region "Methods"

#Region "Used"
    ''' <summary>
    ''' Regresa la información de un eEndUser dado su PKID
    ''' </summary>
    ''' <param name="Id">PKID del eEndUser.</param>
    ''' <returns>Regresa un objeto de tipo CLS_EmployeeUserInfo</returns>
    Public Function GetContactInfo(ByVal Id As Integer) As CLS_EmployeeUserInfo
        ' Pure pass-through: no validation and no not-found handling happen here, so an unknown Id
        ' yields whatever the DAL returns for it.
        Return m_ContactDAL.GetContactInfo(Id)
    End Function

    ''' <summary>
    ''' Regresa la información de un eEndUser dado su UserName
    ''' </summary>
    ''' <param name="UserName">UserName del eEndUser.</param>
    ''' <returns>Regresa un objeto de tipo CLS_EmployeeUserInfo</returns>
    Public Function GetContactInfo(ByVal [UserName] As String) As CLS_EmployeeUserInfo
        ' Same delegation keyed by user name; the matching rules (case, trimming) are entirely the
        ' DAL's.
        Return m_ContactDAL.GetContactInfo(UserName)
    End Function

    Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
        ' Returns the DAL's list as it is, with no filtering or sorting added here.
        Return m_ContactDAL.GetContactsList
    End Function

    ''' <summary>
    ''' Regresa la información de un eEndUser dado su UserName/Password
    ''' </summary>
    ''' <param name="UserName">UserName del eEndUser.</param>
    ''' <param name="Password">Password del eEndUser.</param>
    ''' <returns>Regresa un objeto de tipo CLS_EmployeeUserInfo</returns>
    Public Function GetContactInfo(ByVal [UserName] As String, ByVal [Password] As String) As CLS_EmployeeUserInfo
        ' Both values go to the DAL unchanged; whether they match a record is decided there, not
        ' in this layer.
        Return m_ContactDAL.GetContactInfo(UserName, Password)
    End Function

    ''' <summary>
    ''' Regresa la información de un eEndUser dado su ClaveSupplier
    ''' </summary>
    ''' <param name="ClaveSupplier">Clave del supplier.</param>
    ''' <returns>Regresa un objeto de tipo CLS_EmployeeUserInfo</returns>
    Public Function GetContactInfoByClaveSupplier(ByVal ClaveSupplier As Integer) As CLS_EmployeeUserInfo
        ' Lookup keyed by the supplier key; this class does not check that the value is positive.
        Return m_ContactDAL.GetContactInfoByClaveSupplier(ClaveSupplier)
    End Function

    ''' <summary>
    ''' Regresa  los eEndUser del directorio Supplier de las HELPS
    ''' </summary>
    ''' <param name="DirectoryCode">Codigo del directorio que se regresará.</param>
    ''' <param name="BookId">PKID del libro internals al que se hará referencia.</param>
    Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
        ' Passes the directory code and internal book Id to the DAL and returns its DataTable
        ' untouched.
        Return m_ContactDAL.GetSimpleHelpTable(DirectoryCode, BookId)
    End Function

    ''' <summary>
    ''' Chooses insert or update from the Id. An Id of 0 sends the contact to m_ContactDAL.Insert,
    ''' and any other value, negative ones included, goes to Update. The returned Integer is
    ''' whatever the chosen DAL call gives back. No field validation runs here, so callers that need
    ''' the required-field rules call UserConfigurationIsValid first.
    ''' </summary>
    Public Function Save(ByVal Contact As CLS_EmployeeUserInfo) As Integer
        Try
            If Not (Contact Is Nothing) Then
                If (Contact.Id = 0) Then
                    Return m_ContactDAL.Insert(Contact)
                Else
                    Return m_ContactDAL.Update(Contact)
                End If
            Else
                ' A Nothing contact is reported by throwing inside the Try, so the handler below
                ' adds its prefix and the caller sees "EndUser.Save: No recibí los parámetros...".
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim str = String.Format("EndUser.Save: {0}", ex.Message)
            Console.WriteLine(str)
            ' The new Exception carries only the message text, so the original exception type and
            ' stack trace do not reach the caller; DAL errors arrive with the same prefix.
            Throw New Exception(str)
        End Try
    End Function

    ''' <summary>
    ''' Never returns False. It returns True when Email, Name, Password and UserName are all
    ''' non-empty; otherwise it throws and names the first missing field in that checking order. A
    ''' Nothing contact fails at the first member access inside With and comes back as a wrapped
    ''' null-reference message.
    ''' </summary>
    Public Function UserConfigurationIsValid(ByVal Contact As CLS_EmployeeUserInfo) As Boolean
        Try
            With Contact
                If String.IsNullOrEmpty(.Email) Then
                    Throw New Exception("No recibí el parámetro de email el cual es obligatorio.")
                End If
                If String.IsNullOrEmpty(.Name) Then
                    Throw New Exception("No recibí el parámetro de nombre el cual es obligatorio.")
                End If
                If String.IsNullOrEmpty(.Password) Then
                    Throw New Exception("No recibí el parámetro de password el cual es obligatorio.")
                End If
                If String.IsNullOrEmpty(.UserName) Then
                    Throw New Exception("No recibí el parámetro de nombre de usuario el cual es obligatorio.")
                End If
            End With

            Return True
        Catch ex As Exception
            Dim msg As String = "CLS_EndUser.UserConfigurationIsValid: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Sends the welcome message to the contact's own address only. When the contact has no Email,
    ''' or no template is stored under WelcomeEmailTemplateName, it returns without sending and
    ''' without error. Only a Nothing contact or a failure inside the helper raises an exception.
    ''' </summary>
    Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo)
        Try
            If Not (Contact Is Nothing) Then
                With Contact
                    If Not String.IsNullOrEmpty(.Email) Then
                        Dim tmpl As New CLS_EmailTemplate()
                        ' The helper gets this object's connection string, so the template is read
                        ' with the same connection settings that the DAL uses.
                        tmpl.ConnectionString = ConnectionString
                        Dim template = tmpl.GetEmailTemplate(WelcomeEmailTemplateName)
                        ' The template's Body is rewritten in place on the object returned by
                        ' GetEmailTemplate before it is sent.
                        If Not (template Is Nothing) Then
                            ' Replace swaps every occurrence of a placeholder, case-sensitively by
                            ' default, so a body that uses one tag twice gets both filled; tags
                            ' not listed here stay as literal text. For example, with ClientId 27,
                            ' "Empresa: {@company}" becomes "Empresa: 27", because the numeric Id
                            ' is inserted, not a company name.
                            template.Body = Replace(template.Body, "{@company}", CStr(.ClientId))
                            template.Body = Replace(template.Body, "{@fax}", .Fax)
                            template.Body = Replace(template.Body, "{@name}", .Name)
                            ' The default body written by VerifyWelcomeUserEmailTemplate has no
                            ' {@pass} tag, so this replacement only changes templates that were
                            ' edited to include it.
                            template.Body = Replace(template.Body, "{@pass}", .Password)
                            template.Body = Replace(template.Body, "{@telephone}", .Telephone)
                            template.Body = Replace(template.Body, "{@username}", .UserName)
                            template.Body = Replace(template.Body, "{@email}", .Email)
                            ' The confirmation link in the default template embeds {@userId} and
                            ' {@email}. The contact's Id must already be the stored one for that
                            ' link to refer to this record; an Id of 0 is written as 0.
                            template.Body = Replace(template.Body, "{@userId}", CStr(.Id))
                            template.Body = Replace(template.Body, "{@address}", .Street)
                            template.Body = Replace(template.Body, "{@city}", .City)
                            template.Body = Replace(template.Body, "{@estate}", CStr(.StateId))
                            template.Body = Replace(template.Body, "{@cp}", CStr(.PostCode))

                            ' Exactly one recipient: the contact's own Email, already checked as
                            ' non-empty above.
                            Dim receiver As New List(Of String)()
                            receiver.Add(.Email)

                            tmpl.SendEmail(template, receiver)
                        End If
                    End If
                End With
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim msg As String = "EndUserSupplier.SendWelcomeEmail: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Same placeholder filling and skip rules as the overload above. The only differences are that
    ''' GeneralConfig is passed on to SendEmail and that errors are prefixed
    ''' "EndUser.SendWelcomeEmail" instead of "EndUserSupplier.SendWelcomeEmail". Any change to the
    ''' placeholder list has to be made in both overloads.
    ''' </summary>
    Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo, ByVal GeneralConfig As CLS_WelraviaConfigurationInfo)
        Try
            If Not (Contact Is Nothing) Then
                With Contact
                    If Not String.IsNullOrEmpty(.Email) Then
                        Dim tmpl As New CLS_EmailTemplate()
                        tmpl.ConnectionString = ConnectionString
                        Dim template = tmpl.GetEmailTemplate(WelcomeEmailTemplateName)
                        If Not (template Is Nothing) Then
                            template.Body = Replace(template.Body, "{@company}", CStr(.ClientId))
                            template.Body = Replace(template.Body, "{@fax}", .Fax)
                            template.Body = Replace(template.Body, "{@name}", .Name)
                            template.Body = Replace(template.Body, "{@pass}", .Password)
                            template.Body = Replace(template.Body, "{@telephone}", .Telephone)
                            template.Body = Replace(template.Body, "{@username}", .UserName)
                            template.Body = Replace(template.Body, "{@email}", .Email)
                            template.Body = Replace(template.Body, "{@userId}", CStr(.Id))
                            template.Body = Replace(template.Body, "{@address}", .Street)
                            template.Body = Replace(template.Body, "{@city}", .City)
                            template.Body = Replace(template.Body, "{@estate}", CStr(.StateId))
                            template.Body = Replace(template.Body, "{@cp}", CStr(.PostCode))

                            Dim receiver As New List(Of String)()
                            receiver.Add(.Email)

                            ' GeneralConfig is handed to SendEmail as received; this method
                            ' neither reads it nor checks it for Nothing.
                            tmpl.SendEmail(template, receiver, GeneralConfig)
                        End If
                    End If
                End With
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim msg As String = "EndUser.SendWelcomeEmail: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    Public Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_EmployeeUserInfo
        ' Lookup of a contact scoped to a given book Id; which record counts as a match is decided
        ' by the DAL.
        Return m_ContactDAL.GetContactInfo(ContactId, BookId)
    End Function

    ''' <summary>
    ''' Función que regresa un collection de todos los atributos que el Libro de ContactES tiene por estructura.
    ''' </summary>
    ''' <returns>Regresa un objeto de colección de directorios la estructura básica de campos para el objeto de ContactES.</returns>
    Public Shared Function EndUserFieldCollection() As CLS_Template_Field_Collection
        ' Builds a new collection on every call, with 22 field definitions, all in section "E".
        ' Only Name and Email are flagged mandatory, while UserConfigurationIsValid also requires
        ' Password and UserName. FieldType is TEXTO, CLAVE or NUMERO, and Letter values A to E are
        ' set only on NUMERO fields.
        Dim attributes As New CLS_Template_Field_Collection()

        Try
            Dim o As New CLS_Template_Fields()
            o = New CLS_Template_Fields()
            With o
                .Coord_X = 1
                .Coord_Y = 13
                .Description = "Nombre"
                .Documentation = "Nombre del usuario."
                .FieldName = "Name"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 300
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 300
            End With
            attributes.Add(o)

            ' Each block reassigns o to a new instance before filling it, so every Add stores a
            ' distinct object. Reusing o without New would leave every entry pointing at the same
            ' object, holding the last block's values.
            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 237
                .Description = "Puesto"
                .Documentation = "Puesto que la persona ocupa en la Empresa"
                .FieldName = "Position"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 10
                .Width = 150
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Usuario"
                .Documentation = "Login de usuario."
                .FieldName = "UserName"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 15
                .Letter = ""
                ' UserName and Password are both read-only and hidden in this layout; Password is
                ' additionally flagged isPassword below.
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 2
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 305
                .Coord_Y = 5
                .Description = "Contraseña"
                .Documentation = "Contrasena del usuario."
                .FieldName = "Password"
                .FieldType = "TEXTO"
                .isMandatory = False
                .isPassword = True
                .Length = 100
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Empresa"
                .Documentation = "Empresa en la que pertenece el usuario."
                ' VerifyHelpinFields later looks up this field by the exact FieldName "ClientId"
                ' in section "E" to attach a help, so renaming it here breaks that link.
                .FieldName = "ClientId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 36
                .Description = "Direccion"
                .Documentation = "Direccion del usuario."
                .FieldName = "Street"
                .FieldType = "TEXTO"
                .isMandatory = False
                .IsEmail = True
                .Length = 400
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 2
                .Width = 250
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 58
                .Description = "Colonia"
                .Documentation = "Colonia en donde se encuentra el usuario."
                .FieldName = "District"
                .FieldType = "TEXTO"
                .isMandatory = False
                .IsEmail = True
                .Length = 400
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 3
                .Width = 112
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 103
                .Description = "Codigo Postal"
                .Documentation = "Codigo Postal en donde se encuentra el usuario."
                .FieldName = "PostCode"
                .FieldType = "NUMERO"
                .isMandatory = False
                .IsEmail = True
                .Length = 0
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 82
                .Description = "Ciudad"
                .Documentation = "Ciudad en donde se encuentra el usuario."
                .FieldName = "City"
                .FieldType = "TEXTO"
                .isMandatory = False
                .IsEmail = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 500
                .Coord_Y = 85
                .Description = "Estado"
                .Documentation = "Datos del Estado en donde se encuentra el usuario."
                .FieldName = "StateId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .IsEmail = True
                .Length = 100
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 261
                .Description = "Correo"
                .Documentation = "Correo de referencia del usuario."
                .FieldName = "Email"
                .FieldType = "TEXTO"
                .isMandatory = True
                .IsEmail = True
                .Length = 500
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 11
                .Width = 350
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 125
                .Description = "Teléfono"
                .Documentation = "Teléfono del usuario."
                .FieldName = "Telephone"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 6
                .Width = 112
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 147
                .Description = "Celular"
                .Documentation = "Teléfono del usuario."
                .FieldName = "Telephone2"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 7
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 170
                .Description = "Extensión"
                .Documentation = "Extensión del teléfono del contacto."
                .FieldName = "Extension"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 102
                .Coord_Y = 378
                .Description = "Fax"
                .Documentation = "Fax del usuario."
                .FieldName = "Fax"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 56
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 500
                .Coord_Y = 125
                .Description = "Extension Fax"
                .Documentation = "Extensión del fax del contacto."
                .FieldName = "FaxExtension"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .Hide = True
                .TabIndex = 60
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Activo"
                .Documentation = "Estatus del usuario."
                .FieldName = "IsActive"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "D"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 56
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "¿Es quien decide?"
                .Documentation = "Indica si este contacto es quien puede decidir comprar nuestro producto."
                .FieldName = "IsWhoDecides"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' IsWhoDecides and AdminUser both use Letter "E" and TabIndex 60.
                .Letter = "E"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Codigo de directorio"
                .Documentation = "Indica el codigo del directorio que se utiliza.."
                .FieldName = "DirectoryCode"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
                .Hide = True
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 216
                .Description = "Nombre Empresa"
                .Documentation = "Indica la empresa donde labora el contacto.."
                .FieldName = "Empresa"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 9
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 0
                .Coord_Y = 281
                .Description = "Notas"
                .Documentation = "Indica notas para el usuario.."
                .FieldName = "Notas"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 500
                ' Notas is the only field marked MultiLine.
                .MultiLine = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 13
                .Hide = False
            End With
            attributes.Add(o)

            o = New CLS_Template_Fields()
            With o
                .Coord_X = 5
                .Coord_Y = 305
                .Description = "¿AdminUser?"
                .Documentation = "Indica si este contacto es AdminUser."
                .FieldName = "AdminUser"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "E"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
                .Hide = True
            End With
            attributes.Add(o)

            Return attributes
        Catch ex As Exception
            Dim msg = String.Format("EndUser.EndUserFieldCollection: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Packages the book metadata, a documentation text and a DefaultBook template into a
    ''' CLS_BookStructure for the given assembly name. The template's field list comes from a fresh
    ''' EndUserFieldCollection call, and its version from TemplateVersion.
    ''' </summary>
    Public Function GetEndUserBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            Dim book_doc = "Book para almacenar a los usuarios finales que se pueden conectar via web."
            Dim book As New CLS_BookInfo
            With book
                ' Both folio counters start at 1 for the book being described.
                .ActualFolio = 1
                .InitialFolio = 1
                ' LastUser records the login of the global current user at the moment the
                ' structure is built.
                .LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                .Name = BookName
                ' The header table shares the book's name, which is the same name that
                ' GetOrCreateHelp resolves through GetHeaderTableName.
                .HeaderTableName = BookName
                .Description = "Contactos"
                .Status = CLS_BookInfo.eStatus.Activo
                .IsInternalBook = True
            End With

            Dim template As New CLS_Template()
            With template
                .Description = BookName
                ' A new field collection is built on each call, so the structures returned by two
                ' calls do not share field objects.
                .Fields = EndUserFieldCollection()
                .Version = TemplateVersion
                .TemplateType = CLS_TemplateInfo.eType.DefaultBook
            End With

            Return New CLS_BookStructure(AssemblyName, book, book_doc, template)
        Catch ex As Exception
            Dim msg = String.Format("EndUser.GetEndUserBookStructure: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Función que busca las Helps de la estructura en base a los parámetros.
    ''' </summary>
    ''' <param name="User">Objeto de ContactUsuario con los parámetros de ContactES.</param>
    ''' <returns>Regresa una colección de objetos de ContactESDir que cumplen con los parámetros especificados.</returns>
    Public Function FindBy(ByVal User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
        Return m_ContactDAL.FindBy(User)
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return m_ContactDAL.GetSimpleHelpTable()
    End Function

    ''' <summary>
    ''' Función qeu genera un reporte de los Users filtrados por Compañía.
    ''' </summary>
    ''' <param name="Company">PKID o Clave de la compañía por la que se desea filtrar.</param>
    ''' <returns>Regresa un DataTable con los Users que cumplen con los parámetros.</returns>
    Public Function GetReport(ByVal [User] As String, ByVal [Name] As String, ByVal [Company] As String) As DataTable
        Return m_ContactDAL.GetReport(User, Name, Company)
    End Function

    ''' <summary>
    ''' Verifica que un nombre de usuario exista.
    ''' </summary>
    ''' <param name="UserName">String que se validará en la base de datos.</param>
    Public Function UserExists(ByVal UserName As String) As Boolean
        ' Returns True when the DAL search by UserName finds at least one record. When the search
        ' finds none, or returns Nothing, execution runs off the end and the Function's default
        ' value False is returned. An empty or Nothing name throws instead of returning False.
        Try
            If Not String.IsNullOrEmpty(UserName) Then
                ' Query-by-example probe: only UserName is assigned, and every other member keeps
                ' its default value.
                Dim user As New CLS_EmployeeUserInfo()
                user.UserName = UserName
                Dim conts = m_ContactDAL.FindBy(user)
                If Not (conts Is Nothing) AndAlso conts.Count > 0 Then
                    Return True
                End If
            Else
                Throw New Exception("No recibí el parámetro de usuario.")
            End If
        Catch ex As Exception
            Dim msg As String = "EndUser.UserExists: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    
    ''' <summary>
    ''' Checa si un email está registrado como usuario de WelraviaEndUser
    ''' </summary>
    ''' <param name="Email">Email a verificar</param>
    Public Function EmailExists(ByVal Email As String) As Boolean
        If Not String.IsNullOrEmpty(Email) Then
            ' Same pattern as UserExists, filtering on Email. There is no Try block, so DAL errors
            ' reach the caller unwrapped and the empty-input message carries no method prefix.
            Dim conts = m_ContactDAL.FindBy(New CLS_EmployeeUserInfo() With {.Email = Email})
            If Not (conts Is Nothing) AndAlso conts.Count > 0 Then
                Return True
            End If
        Else
            Throw New Exception("No recibí el parámetro de usuario.")
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the name is 7 to 14 characters long and a record with that UserName
    ''' is already found. For example, "usuario01" (9 characters) gives True if FindBy returns it,
    ''' while "abcdef" (6 characters) returns False without querying. Errors are logged under the
    ''' "EndUser.UserExists" prefix.
    ''' </summary>
    Public Function UserIsValid(ByVal UserName As String) As Boolean
        Try
            If Not String.IsNullOrEmpty(UserName) Then
                ' Both bounds are exclusive: a length of 6 or 15 fails, and lengths 7 through 14
                ' go on to the lookup.
                If UserName.Length > 6 AndAlso UserName.Length < 15 Then
                    Dim user As New CLS_EmployeeUserInfo()
                    user.UserName = UserName
                    Dim conts = m_ContactDAL.FindBy(user)
                    If Not (conts Is Nothing) AndAlso conts.Count > 0 Then
                        Return True
                    End If
                End If
            Else
                Throw New Exception("No recibí el parámetro de usuario.")
            End If
        Catch ex As Exception
            Dim msg As String = "EndUser.UserExists: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Verifica que un password sea válido para el motor de WelraviaEndUser. Valida que el mínimo sean 8 caracteres y máximo 14 caracteres.
    ''' </summary>
    ''' <param name="Password">String que se validará como correcto.</param>
    Public Shared Function PasswordIsValid(ByVal [Password] As String) As Boolean
        ' Shared and stateless. A non-empty password of 8 to 14 characters returns True, any other
        ' length returns the default False, and an empty or Nothing value throws, with a message
        ' that mentions "usuario".
        Try
            If Not String.IsNullOrEmpty([Password]) Then
                ' The lower bound is inclusive and the upper one exclusive: "abcdefgh" (8) passes,
                ' and a 15-character value fails.
                If [Password].Length >= 8 AndAlso [Password].Length < 15 Then
                    Return True
                End If
            Else
                Throw New Exception("No recibí el parámetro de usuario.")
            End If
        Catch ex As Exception
            Dim msg = String.Format("EndUser.PasswordIsValid: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Método opcional que crea el template de EmailTemplate solicitado para mandar correos de bienvenida
    ''' </summary>
    ''' <remarks>Genera una exepción en el caso de haber errores durante el proceso.</remarks>
    Public Sub VerifyWelcomeUserEmailTemplate()
        ' Set-up step for SendWelcomeEmail. An existing template with an Id above 0 is left
        ' untouched, so edits made to the stored template are kept. A default template is built
        ' and saved under WelcomeEmailTemplateName only when none is found, or when the one found
        ' has an Id of 0 or less.
        Try
            Dim tmpl As New CLS_EmailTemplate()
            ' The connection string must be set on this object first, because it is copied into
            ' the helper that reads and saves the template.
            tmpl.ConnectionString = ConnectionString
            Dim template = tmpl.GetEmailTemplate(WelcomeEmailTemplateName)
            ' The empty Then branch is the "already present" case; all the work happens in Else.
            If Not (template Is Nothing) AndAlso template.Id > 0 Then
            Else
                template = New CLS_EmailTemplateInfo()
                With template
                    .Name = WelcomeEmailTemplateName
                    .DisplayName = "[Publecom]"
                    .EmailSender = "monitor@correo.example"
                    .Subject = "Bienvenida a usuario"
                    ' The body uses the same tags that SendWelcomeEmail replaces, except {@pass}.
                    ' The closing confirmation link embeds {@userId} and {@email}, so both must be
                    ' filled for the link to work.
                    .Body = "<p>Para poder darlo de alta como usuario de Publecom es necesario que confirme su suscripción.</p>" & vbCrLf & vbCrLf & _
                        "<p><b>Importante:</b><br>" & vbCrLf & _
                        "Bienvenido al grupo de usuarios de Publecom<br><br>" & vbCrLf & vbCrLf & _
                        "Por favor verifique los datos que nos proporcionó:<br>" & vbCrLf & _
                        "Nombre: {@name}<br>" & vbCrLf & _
                        "Nombre de usuario: {@username}<br>" & vbCrLf & _
                        "Correo: {@email}<br>" & vbCrLf & _
                        "Empresa: {@company}<br>" & vbCrLf & _
                        "Dirección: {@address}<br>" & vbCrLf & _
                        "Teléfono: {@telephone}<br>" & vbCrLf & _
                        "Fax: {@fax}<br>" & vbCrLf & _
                        "Ciudad: {@city}<br>" & vbCrLf & _
                        "Estado: {@estate}<br>" & vbCrLf & _
                        "Código Postal: {@cp}<br>" & vbCrLf & _
                        "</p>" & vbCrLf & _
                        "<p>Es necesario que COMPLETE SU REGISTRO, CONFIRMANDO que usted realmente desea " & _
                        "pertenecer al grupo de usuarios de Publecom.<br><br>" & vbCrLf & vbCrLf & _
                        "¿Cómo hago esto?<br>" & vbCrLf & _
                        "PRESIONANDO EN LA LIGA O COPIANDO Y PEGANDO LA LIGA COMPLETA en la barra de navegación " & _
                        "de su browser. Debe de obtener una página de confirmación que usted ya es uno más de " & _
                        "los miembros.<br>" & vbCrLf & _
                        "Gracias.<br>" & vbCrLf & _
                        "Para confirmar su registro visite:<br>" & vbCrLf & _
                        "http://www.registro.example/publecom/activar.asp?ID={@userId}&email={@email}</p>" & vbCrLf
                End With
                ' The new template is stored through the same helper that SendWelcomeEmail later
                ' reads from.
                tmpl.Save(template)
            End If
        Catch ex As Exception
            Dim msg = String.Format("EndUser.VerifyWelcomeUserEmailTemplate: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Método que trata de recuperar el ID de la Help de Contactos y si no existe la estructura la crea.
    ''' </summary>
    ''' <returns>Integer PKID de la Help creada.</returns>
    Public Shared Function GetOrCreateHelp() As Integer
        ' Shared, so it cannot use an instance's connection string. It looks up the book Id by
        ' BookName. When the book exists, it returns the Id of the first help whose description
        ' matches "AYUDA-eEndUser", or inserts one and returns the Insert result. When the book is
        ' not found (Id 0 or less), nothing is created and the Function's default 0 is returned.
        Try
            Dim book As New CLS_Book()
            Dim bookId = book.GetId(BookName)
            Dim table = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If bookId > 0 Then
                Dim dal As New eBOOK.DataLayer.CLS_HELP()
                Dim help As New CLS_TabEstInfo()
                help.Description = "AYUDA-" & BookName
                ' Only Description is set at this point, so the search is keyed on that text
                ' alone.
                Dim results = dal.FindBy(help)
                If Not (results Is Nothing) AndAlso results.Count > 0 Then
                    ' When several helps match, only the first one's Id is returned; the rest are
                    ' ignored.
                    Return results(0).Id
                End If

                ' The same help object that served as search criteria is completed and inserted.
                ' The new record therefore keeps the Description searched for, so a later call can
                ' find it instead of inserting again.
                help.Field1 = "Name"
                ' Combines a fixed prefix with the book Id; for example, book Id 12 gives
                ' "AF4-12".
                help.Code = String.Format("AF4-{0}", bookId.ToString())
                help.Header1 = "Contacto"
                help.TableName = table

                Return dal.Insert(help)
            End If
        Catch ex As Exception
            Dim msg = String.Format("EndUser.GetOrCreateHelp: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#End Region

#Region "Overridable Methods"

    Public Overrides ReadOnly Property Book_Name() As String
        Get
            ' Returns the same constant that every lookup in this class uses, so the base class
            ' and this class refer to one book name.
            Return BookName
        End Get
    End Property

    ''' <summary>
    ''' Attaches a help to the ClientId field of this book's template. The help Id from
    ''' Client.GetOrCreateHelp is fetched first, even if no update follows. The method then finds
    ''' the section-"E" ClientId field by the book's TemplateId and saves the help Id only when the
    ''' field has none yet. If no matching field exists, nothing changes; if GetBook returns
    ''' Nothing, reading TemplateId fails and the error is rethrown with the method prefix.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
        Try
            Dim clientHelpId As Integer = Client.GetOrCreateHelp()
            Dim book As New CLS_Book()
            Dim info = book.GetBook(BookName)
            Dim field As New CLS_Template_Fields()
            field.FieldName = "ClientId"
            field.SectionType = "E"c
            ' The template Id restricts the field search to this book's own template.
            field.TemplateId = info.TemplateId
            Dim results = CLS_Template_Fields.FindBy(field)
            If Not (results Is Nothing) AndAlso results.Count > 0 Then
                ' Only the first match is examined; any further matches are left as they are.
                field = results(0)
                ' A HelpId of 0 means no help attached. Any non-zero value is kept, even one that
                ' points at a different help, so an existing link is never overwritten.
                If (field.HelpId = 0) Then
                    field.HelpId = clientHelpId
                    field.Save()
                End If
            End If
        Catch ex As Exception
            Dim msg = String.Format("EndUser.VerifyHelpinFields: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

#End Region
End Class
End Namespace
