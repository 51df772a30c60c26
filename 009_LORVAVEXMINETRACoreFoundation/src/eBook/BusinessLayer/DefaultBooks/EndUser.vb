' Business logic for the end-user book: it wraps a data-access object for user lookups, searches
' and saves, and sends a welcome email built from a stored template. It also defines the book's
' field layout and sets up the book's stored pieces. The caller sets ConnectionString first; the
' value lives on the data-access object, and each email template manager created here copies it at
' creation. Setup runs along three paths: GetEndUserBookStructure builds the book and template
' from EndUserFieldCollection, VerifyWelcomeUserEmailTemplate seeds the welcome template if it is
' missing, and VerifyHelpinFields calls GetOrCreateHelp and attaches the resulting help Id to the
' ClientId field.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Net
Namespace eBook.BusinessLayer.DefaultBooks
	Public Class EndUser
		Inherits CLS_BaseDefaultBook
#Region "Protected Members"
		''' <summary>
		''' Used as the book name, its header table name, its template description, the key for book
		''' lookups in GetOrCreateHelp and VerifyHelpinFields, and the value of Book_Name.
		''' </summary>
		Public Const BookName As String = "eEndUser"
		''' <summary>
		''' Key under which both SendWelcomeEmail overloads load the welcome template and under
		''' which VerifyWelcomeUserEmailTemplate seeds it. All three must use the same name, or the
		''' seeded template will never be found.
		''' </summary>
		Protected Const WelcomeEmailTemplateName = "Publecom_WelcomeUser"
#End Region
#Region "Private Members"
		''' <summary>
		''' Every data call in this class goes through this object, and it also holds the connection
		''' string. The constructor assigns a fresh instance, which replaces this one.
		''' </summary>
		Private m_ContactDAL As New CLS_EndUserDAL
#End Region
#Region "Public Members"
		''' <summary>
		''' Stamped on the template that GetEndUserBookStructure builds.
		''' </summary>
		Public Const TemplateVersion As String = "4.2.7.2"
#End Region
#Region "Properties"
#Region "Connection String"
		''' <summary>
		''' Has no backing field of its own: reads and writes go straight to the data-access object.
		''' Setting it after a SendWelcomeEmail call has started does not affect the template
		''' manager that call already created.
		''' </summary>
		Public Overloads Property ConnectionString() As String
			Get
				Return m_ContactDAL.ConnectionString
			End Get
			Set(ByVal Value As String)
				m_ContactDAL.ConnectionString = Value
			End Set
		End Property
#End Region
#End Region

#Region "Constructors"
		''' <summary>
		''' Replaces the data-access object, so any connection string must be set after
		''' construction.
		''' </summary>
		Public Sub New()
			m_ContactDAL = New CLS_EndUserDAL
		End Sub
#End Region
#Region "Public Methods"
#Region "Get Methods"
		Public Function GetContactInfo(ByVal Id As Integer) As CLS_EmployeeUserInfo
			Return m_ContactDAL.GetContactInfo(Id)
		End Function
		Public Function GetContactInfo(ByVal UserName As String) As CLS_EmployeeUserInfo
			Return m_ContactDAL.GetContactInfo(UserName)
		End Function
		Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
			Return m_ContactDAL.GetContactsList
		End Function
		''' <summary>
		''' Looks up a user by the user name and password pair. Whatever the data layer returns on
		''' no match is passed back unchanged.
		''' </summary>
		Public Function GetContactInfo(ByVal UserName As String, ByVal Password As String) As CLS_EmployeeUserInfo
			Return m_ContactDAL.GetContactInfo(UserName, Password)
		End Function
		Public Function GetContactInfoByClaveCliente(ByVal ClaveCliente As Integer) As CLS_EmployeeUserInfo
			Return m_ContactDAL.GetContactInfoByClaveCliente(ClaveCliente)
		End Function
		Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
			Return m_ContactDAL.GetSimpleHelpTable(DirectoryCode, BookId)
		End Function


		''' <summary>
		''' Chooses insert or update from the Id and returns the data layer's result. For example,
		''' Id 0 inserts a new record, while Id 42, or any other non-zero value including a negative
		''' one, updates. A Nothing contact throws. Every failure is rethrown as a plain Exception
		''' carrying only the prefixed message, so the original type and stack trace are lost.
		''' </summary>
		Public Function Save(ByVal Contact As CLS_EmployeeUserInfo) As Integer
			Try
				If Not Contact Is Nothing Then
					If Contact.Id = 0 Then
						Return m_ContactDAL.Insert(Contact)
					Else
						Return m_ContactDAL.Update(Contact)
					End If

				Else
					' This throw is caught by the Catch below, so callers see it with the
					' "EndUser.Save: " prefix.
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If
			Catch ex As Exception
				Dim Message As String = String.Format("EndUser.Save: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function

		''' <summary>
		''' Checks Email, Name, Password and UserName in that order and throws on the first one that
		''' is empty. It never returns False: it either returns True or throws. A Nothing contact
		''' fails on the first member access with a null reference, which is rewrapped with the same
		''' prefix. This check requires UserName and Password even though the field layout marks
		''' both as optional.
		''' </summary>
		Function UserConfigurationIsValid(ByVal Contact As CLS_EmployeeUserInfo) As Boolean
			Const ErrText As String = "CLS_EndUser.UserConfigurationIsValid: "
			Try
				With Contact
					If String.IsNullOrEmpty(.Email) Then Throw New Exception("No recibí el parámetro de email el cual es obligatorio.")
					If String.IsNullOrEmpty(.Name) Then Throw New Exception("No recibí el parámetro de nombre el cual es obligatorio.")
					If String.IsNullOrEmpty(.Password) Then Throw New Exception("No recibí el parámetro de password el cual es obligatorio.")
					If String.IsNullOrEmpty(.UserName) Then Throw New Exception("No recibí el parámetro de nombre de usuario el cual es obligatorio.")
				End With
				Return True
			Catch ex As Exception
				Dim Message As String = ErrText & ex.Message
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function

		''' <summary>
		''' Sends the welcome message to the contact's own address. It silently does nothing when
		''' the email is empty or no template exists under WelcomeEmailTemplateName. Text values are
		''' HTML-encoded before they replace their placeholders. ClientId, Id and StateId are
		''' converted to text and inserted without encoding. The edits apply only to the fetched
		''' template object; this method does not save it.
		''' </summary>
		Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo)
			Try
				If Not Contact Is Nothing Then
					With Contact
						If Not String.IsNullOrEmpty(.Email) Then
							Dim Mgr As CLS_EmailTemplate = New CLS_EmailTemplate
							' The manager copies this instance's connection string, so the
							' template is read from the same source as the user data.
							Mgr.ConnectionString = ConnectionString
							Dim Template = Mgr.GetEmailTemplate(WelcomeEmailTemplateName)
							If Not Template Is Nothing Then
								' The VB Replace function replaces every occurrence and by default
								' matches case-sensitively, so "{@Name}" would not match
								' "{@name}".
								Template.Body = Replace(Template.Body, "{@company}", .ClientId)
								Template.Body = Replace(Template.Body, "{@fax}", WebUtility.HtmlEncode(.Fax))
								Template.Body = Replace(Template.Body, "{@name}", WebUtility.HtmlEncode(.Name))
								Template.Body = Replace(Template.Body, "{@pass}", WebUtility.HtmlEncode(.Password))
								Template.Body = Replace(Template.Body, "{@telephone}", WebUtility.HtmlEncode(.Telephone))
								Template.Body = Replace(Template.Body, "{@username}", WebUtility.HtmlEncode(.UserName))
								Template.Body = Replace(Template.Body, "{@email}", WebUtility.HtmlEncode(.Email))
								Template.Body = Replace(Template.Body, "{@userId}", .Id)
								Template.Body = Replace(Template.Body, "{@address}", WebUtility.HtmlEncode(.Street))
								Template.Body = Replace(Template.Body, "{@city}", WebUtility.HtmlEncode(.City))
								Template.Body = Replace(Template.Body, "{@estate}", .StateId)
								Template.Body = Replace(Template.Body, "{@cp}", WebUtility.HtmlEncode(.PostCode))
								' The list holds one recipient, the contact's own email.
								Dim Receivers As New List(Of String)
								Receivers.Add(.Email)
								Mgr.SendEmail(Template, Receivers)
							End If
						End If
					End With
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If
			Catch ex As Exception
				Dim Message As String = "EndUser.SendWelcomeEmail: " & ex.Message
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Sub

		''' <summary>
		''' Identical to the overload above except that GeneralConfig is passed on to SendEmail. Any
		''' change to the placeholder list must be made in both overloads.
		''' </summary>
		Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo, ByVal GeneralConfig As CLS_WelraviaConfigurationInfo)
			Try
				If Not Contact Is Nothing Then
					With Contact
						If Not String.IsNullOrEmpty(.Email) Then
							Dim Mgr As CLS_EmailTemplate = New CLS_EmailTemplate
							Mgr.ConnectionString = ConnectionString
							Dim Template = Mgr.GetEmailTemplate(WelcomeEmailTemplateName)
							If Not Template Is Nothing Then
								Template.Body = Replace(Template.Body, "{@company}", .ClientId)
								Template.Body = Replace(Template.Body, "{@fax}", WebUtility.HtmlEncode(.Fax))
								Template.Body = Replace(Template.Body, "{@name}", WebUtility.HtmlEncode(.Name))
								Template.Body = Replace(Template.Body, "{@pass}", WebUtility.HtmlEncode(.Password))
								Template.Body = Replace(Template.Body, "{@telephone}", WebUtility.HtmlEncode(.Telephone))
								Template.Body = Replace(Template.Body, "{@username}", WebUtility.HtmlEncode(.UserName))
								Template.Body = Replace(Template.Body, "{@email}", WebUtility.HtmlEncode(.Email))
								Template.Body = Replace(Template.Body, "{@userId}", .Id)
								Template.Body = Replace(Template.Body, "{@address}", WebUtility.HtmlEncode(.Street))
								Template.Body = Replace(Template.Body, "{@city}", WebUtility.HtmlEncode(.City))
								Template.Body = Replace(Template.Body, "{@estate}", .StateId)
								Template.Body = Replace(Template.Body, "{@cp}", WebUtility.HtmlEncode(.PostCode))
								Dim Receivers As New List(Of String)
								Receivers.Add(.Email)
								Mgr.SendEmail(Template, Receivers, GeneralConfig)
							End If
						End If
					End With
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If
			Catch ex As Exception
				Dim Message As String = "EndUser.SendWelcomeEmail: " & ex.Message
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Sub
		''' <summary>
		''' Looks up a contact within a specific book, where the one-argument overload takes the Id
		''' alone.
		''' </summary>
		Public Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_EmployeeUserInfo
			Return m_ContactDAL.GetContactInfo(ContactId, BookId)
		End Function
#End Region
#Region "EndUser Factories"
		''' <summary>
		''' Builds a new collection on each call, holding 24 field definitions for section "E". Each
		''' definition gives screen coordinates, a type code (TEXTO, NUMERO, CLAVE or SINO), a
		''' length, a tab index and a hidden flag. Only Name and Email are marked mandatory. The
		''' FieldName values Name, UserName, Email, Street, City, PostCode, StateId, Fax, Telephone
		''' and ClientId match the contact properties read in SendWelcomeEmail.
		''' </summary>
		Public Shared Function EndUserFieldCollection() As CLS_Template_Field_Collection
			Try
				Dim NewColl As New CLS_Template_Field_Collection
				Dim TempItem As New CLS_Template_Fields

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 1
					.Coord_Y = 13
					.Description = "Nombre"
					.Documentation = "Nombre del usuario."
					' Fields are added in this order, and that order is the order of the returned
					' collection.
					.FieldName = "Name"
					.FieldType = "TEXTO"
					.isMandatory = True
					.Length = 300
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 0

					.Width = 300
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 237
					.Description = "Puesto"
					.Documentation = "Puesto que la persona ocupa en la Empresa"
					.FieldName = "Position"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 10

					.Width = 150
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 5
					.Description = "Usuario"
					.Documentation = "Login de usuario."
					' The login is a CLAVE field, hidden and read-only on the form.
					.FieldName = "UserName"
					.FieldType = "CLAVE"
					.isMandatory = False
					.Length = 15
					.Letter = ""
					.Read_Only = 1
					.SectionType = "E"
					.TabIndex = 2
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 305
					.Coord_Y = 5
					.Description = "Contraseña"
					.Documentation = "Contrasena del usuario."
					.FieldName = "Password"
					.FieldType = "TEXTO"
					.isMandatory = False
					' This is the only field in the collection flagged as a password.
					.isPassword = True
					.Length = 100
					.Letter = ""
					.Read_Only = 1
					.SectionType = "E"
					.TabIndex = 4
					.Hide = True

				End With
				NewColl.Add(TempItem)


				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 45
					.Description = "Empresa"
					.Documentation = "Empresa en la que pertenece el usuario."
					.FieldName = "ClientId"
					' Most NUMERO fields here, such as this one, use Length 0 and a letter from A
					' to E. The other text fields leave Letter empty.
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 0
					.Letter = "A"
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 16
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 2
					.Width = 250
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 3
					.Width = 112
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 5
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 4
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 36
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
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
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 11
					.Width = 350
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 125
					.Description = "Teléfono"
					.Documentation = "Teléfono del usuario."
					.FieldName = "Telephone"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 6
					.Width = 112
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 147
					.Description = "Celular"
					.Documentation = "Teléfono del usuario."
					.FieldName = "Telephone2"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 7
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 170
					.Description = "Extensión"
					.Documentation = "Extensión del teléfono del contacto."
					.FieldName = "Extension"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 8
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 102
					.Coord_Y = 378
					.Description = "Fax"
					.Documentation = "Fax del usuario."
					.FieldName = "Fax"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 56
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 500
					.Coord_Y = 125
					.Description = "Extension Fax"
					.Documentation = "Extensión del fax del contacto."
					.FieldName = "FaxExtension"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 200
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.Hide = True
					.TabIndex = 60
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 145
					.Description = "Activo"
					.Documentation = "Estatus del usuario."
					.FieldName = "IsActive"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 0
					.Letter = "D"
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 56
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 145
					.Description = "¿Es quien decide?"
					.Documentation = "Indica si este contacto es quien puede decidir comprar nuestro producto."
					.FieldName = "IsWhoDecides"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "E"
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 60
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 165
					.Description = "Codigo de directorio"
					.Documentation = "Indica el codigo del directorio que se utiliza.."
					.FieldName = "DirectoryCode"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 50
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 60
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 216
					.Description = "Nombre Empresa"
					.Documentation = "Indica la empresa donde labora el contacto.."
					.FieldName = "Empresa"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 50
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 9
					.Hide = False
				End With
				NewColl.Add(TempItem)


				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 0
					.Coord_Y = 281
					.Description = "Notas"
					.Documentation = "Indica notas para el usuario.."
					.FieldName = "Notas"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 500
					' Notas is the only multi-line field.
					.MultiLine = True
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 13
					.Hide = False
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 5
					.Coord_Y = 305
					.Description = "¿AdminUser?"
					.Documentation = "Indica si este contacto es AdminUser."
					.FieldName = "AdminUser"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "E"
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 60
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 200
					.Coord_Y = 0
					.Description = "ClaveCliente"
					.Documentation = "Clave del Cliente en ERP"
					.FieldName = "ClaveCliente"
					.FieldType = "CLAVE"
					.isMandatory = False
					.Length = 50
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 65
					.Hide = True
				End With
				NewColl.Add(TempItem)

				TempItem = New CLS_Template_Fields
				With TempItem
					.Coord_X = 200
					.Coord_Y = 25
					.Description = "Envio [Automatico]"
					.Documentation = "Envio automatico de facturas"
					.FieldName = "EnvioAutomatico"
					' This is the only SINO field in the collection.
					.FieldType = "SINO"
					.isMandatory = False
					.Length = 50
					.Letter = ""
					.Read_Only = 0
					.SectionType = "E"
					.TabIndex = 70
					.Hide = True
				End With
				NewColl.Add(TempItem)


				Return NewColl
			Catch ex As Exception
				' Any failure while building a field is rethrown with this prefix and with only
				' its message.
				Dim Message As String = String.Format("EndUser.EndUserFieldCollection: {0}", ex.Message)
				Console.WriteLine(Message)

				Throw New Exception(Message)
			End Try
		End Function
		''' <summary>
		''' Describes the end-user book: folios start at 1, the header table is BookName, the detail
		''' table is eEndUserDet, and the book is marked active and internal. Its template carries
		''' the field collection and TemplateVersion. The result is returned and nothing is saved
		''' here. gUsuario must be set before the call, because reading its Login on Nothing raises
		''' a null reference, which is rewrapped with this method's prefix.
		''' </summary>
		Public Function GetEndUserBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
			Const Description As String = "Book para almacenar a los usuarios finales que se pueden conectar via web."
			Try
				Dim _EndUserBook As New CLS_BookInfo
				With _EndUserBook
					.ActualFolio = 1
					.InitialFolio = 1
					.LastUser = gUsuario.Login

					.Name = BookName
					.HeaderTableName = BookName
					.DetailTableName = "eEndUserDet"
					.Description = "Contactos"
					.Status = CLS_BookInfo.eStatus.Active
					.IsInternalBook = True
				End With
				Dim _EndUserTemplate As New CLS_Template

				With _EndUserTemplate
					.Description = BookName
					' Calls the shared factory, so each book structure gets its own field objects.
					.Fields = EndUserFieldCollection()
					.Version = TemplateVersion
					.TemplateType = CLS_TemplateInfo.eType.Encuesta
				End With

				' AssemblyName and the local Description are passed through unchanged to the
				' structure.
				Dim BookStructure As New CLS_BookStructure(AssemblyName, _EndUserBook, Description, _EndUserTemplate)

				Return BookStructure

			Catch ex As Exception
				Dim ErrMessage As String = String.Format("EndUser.GetEndUserBookStructure: {0}", ex.Message)
				Console.WriteLine(ErrMessage)

				Throw New Exception(ErrMessage)


			End Try
		End Function

#End Region

		''' <summary>
		''' The contact acts as a filter, and which of its populated properties take part is decided
		''' by the data layer. UserExists and UserIsValid fill only UserName, and EmailExists fills
		''' only Email.
		''' </summary>
		Public Function FindBy(ByVal User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
			Return m_ContactDAL.FindBy(User)
		End Function
		Public Function GetSimpleHelpTable() As DataTable
			Return m_ContactDAL.GetSimpleHelpTable
		End Function

		Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
			Return m_ContactDAL.GetReport(User, Name, Company)
		End Function
		''' <summary>
		''' Returns True when the search finds at least one user. When the list is Nothing or empty,
		''' control leaves the Try and the function returns Boolean's default, False. An empty name
		''' throws, and the message is prefixed through the Catch.
		''' </summary>
		Public Function UserExists(ByVal UserName As String) As Boolean
			Try
				If Not String.IsNullOrEmpty(UserName) Then
					Dim FindUser As New CLS_EmployeeUserInfo
					FindUser.UserName = UserName
					Dim Users = FindBy(FindUser)
					If Not Users Is Nothing Then
						If Users.Count > 0 Then
							Return True
						End If
					End If
				Else
					Throw New Exception("No recibí el parámetro de usuario.")
				End If

			Catch ex As Exception
				Dim Message As String = "EndUser.UserExists: " & ex.Message
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function
		''' <summary>
		''' Goes to the data layer directly rather than through FindBy, with the same effect. It has
		''' no Try, so the exception for an empty email reaches the caller without a method prefix.
		''' </summary>
		Public Function EmailExists(ByVal Email As String) As Boolean
			If Not String.IsNullOrEmpty(Email) Then
				Dim Users = m_ContactDAL.FindBy(New CLS_EmployeeUserInfo() With {.Email = Email})
				Return Not Users Is Nothing AndAlso Users.Count > 0
			Else
				Throw New Exception("No recibí el parámetro de usuario.")
			End If
		End Function

		''' <summary>
		''' Accepts only names whose length is strictly between 6 and 15, that is 7 to 14
		''' characters, and only if such a user already exists. For example, "abcdef" (6 characters)
		''' returns False without a lookup, while "abcdefg" (7 characters) is looked up. Any other
		''' outcome falls through to the default False.
		''' </summary>
		Public Function UserIsValid(ByVal UserName As String) As Boolean
			Try
				If Not String.IsNullOrEmpty(UserName) Then
					If UserName.Length > 6 AndAlso UserName.Length < 15 Then
						Dim FindUser As New CLS_EmployeeUserInfo
						FindUser.UserName = UserName
						Dim Users = FindBy(FindUser)
						If Not Users Is Nothing Then
							If Users.Count > 0 Then
								Return True
							End If
						End If
					End If
				Else
					Throw New Exception("No recibí el parámetro de usuario.")
				End If

			Catch ex As Exception
				Dim Message As String = "EndUser.UserExists: " & ex.Message
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function
		''' <summary>
		''' A pure length check with no lookup, so it can be Shared. It accepts 9 to 14 characters:
		''' 8 returns False, 9 returns True and 15 returns False. An empty or Nothing password
		''' throws instead of returning False.
		''' </summary>
		Public Shared Function PasswordIsValid(ByVal Password As String) As Boolean
			Try
				If Not String.IsNullOrEmpty(Password) Then
					If Password.Length > 8 AndAlso Password.Length < 15 Then
						Return True
					End If
				Else
					Throw New Exception("No recibí el parámetro de usuario.")
				End If

			Catch ex As Exception
				Dim Message As String = String.Format("EndUser.PasswordIsValid: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function

		''' <summary>
		''' Seeds the welcome template only when none is found or the found one has an Id of 0 or
		''' less. An existing template is left untouched, so the method can run repeatedly without
		''' creating duplicates.
		''' </summary>
		Public Sub VerifyWelcomeUserEmailTemplate()
			Try
				Dim EmailTemplateMgr As New CLS_EmailTemplate With {.ConnectionString = ConnectionString}
				Dim EmailTemplate As CLS_EmailTemplateInfo = EmailTemplateMgr.GetEmailTemplate(WelcomeEmailTemplateName)
				' An Id of 0 or less is treated as a template that was never stored.
				If EmailTemplate Is Nothing OrElse EmailTemplate.Id <= 0 Then
					EmailTemplate = New CLS_EmailTemplateInfo
					With EmailTemplate
						.Name = WelcomeEmailTemplateName
						.DisplayName = "[Publecom]"
						.EmailSender = "monitor@mailer.example"
						.Subject = "Bienvenida a usuario"
						' The seeded body uses every placeholder that SendWelcomeEmail fills
						' except {@pass}, and it uses {@email} twice. Replace handles the repeat
						' because it replaces every occurrence.
						.Body = "<p>Para poder darlo de alta como usuario de Publecom es necesario que confirme su suscripción.</p>

<p><b>Importante:</b><br>
Bienvenido al grupo de usuarios de Publecom<br><br>

Por favor verifique los datos que nos proporcionó:<br>
Nombre: {@name}<br>
Nombre de usuario: {@username}<br>
Correo: {@email}<br>
Empresa: {@company}<br>
Dirección: {@address}<br>
Teléfono: {@telephone}<br>
Fax: {@fax}<br>
Ciudad: {@city}<br>
Estado: {@estate}<br>
Código Postal: {@cp}<br>
</p>
<p>Es necesario que COMPLETE SU REGISTRO, CONFIRMANDO que usted realmente desea pertenecer al grupo de usuarios de Publecom.<br><br>

¿Cómo hago esto?<br>
PRESIONANDO EN LA LIGA O COPIANDO Y PEGANDO LA LIGA COMPLETA en la barra de navegación de su browser. Debe de obtener una página de confirmación que usted ya es uno más de los miembros.<br>
Gracias.<br>
Para confirmar su registro visite:<br>
http://www.webportal.example/publecom/clients/demo/aspnet/activar.asp?ID={@userId}&email={@email}</p>
"
					End With
					' Persists the new template so that later calls to GetEmailTemplate find it.
					EmailTemplateMgr.Save(EmailTemplate)
				End If
			Catch ex As Exception
				Dim Message As String = String.Format("EndUser.VerifyWelcomeUserEmailTemplate: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Sub
		''' <summary>
		''' Returns the Id of the help entry for this book, creating the entry on first use. When
		''' the book is not found (BookId 0 or less), no branch returns a value, so the result is
		''' Integer's default, 0. When several help entries share the description, the first one
		''' returned wins.
		''' </summary>
		Public Shared Function GetOrCreateHelp() As Integer
			Try
				Dim BookMgr As New CLS_Book
				Dim BookId As Integer = BookMgr.GetId(BookName)
				' Computed before the book check but used only when a new help entry is inserted.
				Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
				If BookId > 0 Then
					Dim HelpMgr As New eBOOK.DataLayer.CLS_HELP
					Dim _help As New CLS_TabEstInfo
					' The description is both the search key and the value stored on insert, so a
					' second call finds the entry that the first call created.
					_help.Description = "AYUDA-eEndUser"
					Dim MyHelp = HelpMgr.FindBy(_help)
					If MyHelp IsNot Nothing AndAlso MyHelp.Count > 0 Then
						Return MyHelp(0).Id
					Else
						_help.Field1 = "Name"
						' The code is built from the book Id: for example, BookId 12 gives
						' "AF4-12".
						_help.Code = String.Format("AF4-{0}", BookId.ToString)
						_help.Header1 = "Contacto"
						_help.TableName = HeaderTableName
						' Insert is called through a CLS_TAB_EST reference, and its result is what
						' callers such as VerifyHelpinFields treat as the help Id.
						Return CType(HelpMgr, CLS_TAB_EST).Insert(_help)
					End If
				End If
			Catch ex As Exception
				Dim Message As String = String.Format("EndUser.GetOrCreateHelp: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Function
#End Region

		''' <summary>
		''' Reports the same constant used throughout the class as this book's name.
		''' </summary>
		Public Overrides ReadOnly Property Book_Name As String
			Get
				Return BookName
			End Get
		End Property

		''' <summary>
		''' Links the help entry to the ClientId field of the book's section "E" template. The
		''' HelpId is set only while it is still 0, so an existing link is never overwritten and
		''' repeated runs change nothing. GetOrCreateHelp runs first, so the help entry can be
		''' created even when no matching field is found.
		''' </summary>
		Public Overrides Sub VerifyHelpinFields()
			Const FieldName As String = "ClientId"
			Try
				Dim HelpId As Integer = GetOrCreateHelp()
				Dim BookMgr As New CLS_Book
				Dim _book As CLS_BookInfo = BookMgr.GetBook(BookName)
				Dim TemplateField As New CLS_Template_Fields
				TemplateField.FieldName = FieldName
				TemplateField.SectionType = "E"
				TemplateField.TemplateId = _book.TemplateId
				' Searches by field name, section and template Id, and only the first match is
				' updated.
				Dim Fields = CLS_Template_Fields.FindBy(TemplateField)
				If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
					TemplateField = Fields.Item(0)
					' For example, a field with HelpId 0 and a help Id of 7 is saved with 7, while
					' a field that already has 5 keeps 5. If GetOrCreateHelp returned 0, the
					' assignment leaves the value at 0.
					If TemplateField.HelpId = 0 Then
						TemplateField.HelpId = HelpId
						TemplateField.Save()
					End If
				End If
			Catch ex As Exception
				Dim Message As String = String.Format("EndUser.VerifyHelpinFields: {0}", ex.Message)
				Console.WriteLine(Message)
				Throw New Exception(Message)
			End Try
		End Sub
	End Class
End Namespace
