' Business-layer wrapper for employee end users. Most lookups and Save pass straight through to
' the one DAL object created in the constructor, and the ConnectionString property reads and
' writes that object's connection string. Existence and validity checks build a probe entity with
' one field set and pass it to FindBy; any non-empty result counts as a match. The welcome-email
' methods load a named template, replace its {@...} tokens with contact data and send it, while
' VerifyWelcomeUserEmailTemplate creates that template with matching tokens if it is absent.
' Shared members describe the book itself: its field list, its book structure and its help entry.
' Most methods log failures to the console and rethrow them as a new Exception whose message is
' prefixed with a method label.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports dao = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports _bl = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer


Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Book-specific business object. Book_Name and VerifyHelpinFields override members of
    ''' CLS_BaseDefaultBook.
    ''' </summary>
    Public Class CLS_EndUserEmployeeBAL
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Key used to look up this book through CLS_Book. It is also its header table name,
        ''' template description and Book_Name value.
        ''' </summary>
        Public Const BookName As String = "eEmployeeUser"
        ''' <summary>
        ''' Name under which the welcome template is read by both SendWelcomeEmail overloads and
        ''' created by VerifyWelcomeUserEmailTemplate, so all three stay in step.
        ''' </summary>
        Protected Const WelcomeEmailTemplateName As String = "Publecom_WelcomeUser"
        ''' <summary>
        ''' The single data-access object behind this class. Every pass-through method and the
        ''' ConnectionString property go through it.
        ''' </summary>
        Private m_ContactDAL As dao.CLS_EndUserEmployeeDAL

        ''' <summary>
        ''' Stored only on the DAL. The email methods copy it into a fresh CLS_EmailTemplate, so set
        ''' it before calling them.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return Me.m_ContactDAL.ConnectionString
            End Get
            Set(value As String)
                Me.m_ContactDAL.ConnectionString = value
            End Set
        End Property


        ''' <summary>
        ''' Creates the DAL at once, so ConnectionString and the pass-through methods never hit a
        ''' null field after construction.
        ''' </summary>
        Public Sub New()
            Me.m_ContactDAL = New dao.CLS_EndUserEmployeeDAL()
            Me.m_ContactDAL = New dao.CLS_EndUserEmployeeDAL()

        End Sub

        Public Function GetContactInfo(Id As Integer) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfo(Id)
        End Function

        Public Function GetContactInfo(UserName As String) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfo(UserName)
        End Function


        ''' <summary>
        ''' Looks up a single employee user by NumEmpleado. Uniqueness is not checked here; see
        ''' UserExistsByNumEmpleado.
        ''' </summary>
        Public Function GetContactInfoByNumEmpleado(NumEmpleado As String) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfoByNumEmpleado(NumEmpleado)
        End Function

        Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
            Return Me.m_ContactDAL.GetContactsList
        End Function

        ''' <summary>
        ''' Credential lookup is done entirely by the DAL; this layer does no hashing or comparison
        ''' of its own.
        ''' </summary>
        Public Function GetContactInfo(UserName As String, Password As String) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfo(UserName, Password)
        End Function

        Public Function GetContactInfoByClaveSupplier(ClaveSupplier As Integer) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfoByClaveSupplier(ClaveSupplier)
        End Function

        ''' <summary>
        ''' Overload scoped by directory code and book id; the parameterless overload below takes no
        ''' filter.
        ''' </summary>
        Public Function GetSimpleHelpTable(DirectoryCode As String, BookId As Integer) As DataTable
            Return Me.m_ContactDAL.GetSimpleHelpTable(DirectoryCode, BookId)
        End Function


        ''' <summary>
        ''' Insert-or-update switch on Id. For example, Id 0 inserts and Id 42 updates, and the
        ''' DAL's integer result is returned unchanged. A null Contact throws, and the catch block
        ''' rewraps that exception like any other.
        ''' </summary>
        Public Function Save(Contact As CLS_EmployeeUserInfo) As Integer
            Try
                If Contact IsNot Nothing Then
                    ' Zero is the marker for a new record; any other value, negative included,
                    ' goes to Update.
                    If Contact.Id = 0 Then
                        Return Me.m_ContactDAL.Insert(Contact)
                    Else
                        Return Me.m_ContactDAL.Update(Contact)
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' Both the null-argument exception and any DAL failure arrive here. The caller
                ' sees a new Exception carrying only the prefixed message text.
                Dim Msg As String = String.Format("EndUser.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Never returns False. It either returns True or throws on the first missing field,
        ''' checked in the order Email, Name, Password, UserName. For example, an empty Name with a
        ''' set Email reports the name message.
        ''' </summary>
        Public Function UserConfigurationIsValid(Contact As CLS_EmployeeUserInfo) As Boolean

            Try
                ' A null Contact fails at the first member access inside With, and the catch block
                ' wraps that failure like the explicit checks.
                With Contact

                    ' IsNullOrEmpty lets whitespace-only values pass; only Nothing and "" are
                    ' rejected.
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

                    ' Reached only when all four required strings are non-empty.
                    Return True
                End With

            Catch ex As Exception
                Dim Msg As String = "CLS_EndUser.UserConfigurationIsValid: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Sends the welcome template to the contact's own address. A null contact throws. A
        ''' contact without an email, or a missing template, makes the method return quietly without
        ''' sending anything.
        ''' </summary>
        Public Overridable Sub SendWelcomeEmail(Contact As CLS_EmployeeUserInfo)
            Try
                If Contact IsNot Nothing Then
                    With Contact
                        ' No address means nothing to send to, so the method does nothing instead
                        ' of failing.
                        If Not String.IsNullOrEmpty(.Email) Then
                            Dim bl As New _bl.CLS_EmailTemplate
                            bl.ConnectionString = Me.ConnectionString
                            ' A new CLS_EmailTemplate is created on each call and given this
                            ' object's connection string, so the DAL's setting must already be in
                            ' place.
                            Dim emailTemplate As CLS_EmailTemplateInfo = bl.GetEmailTemplate(WelcomeEmailTemplateName)
                            ' If the template has never been created, nothing is sent;
                            ' VerifyWelcomeUserEmailTemplate is what creates it.
                            If emailTemplate IsNot Nothing Then
                                ' Each Replace swaps every occurrence of one token in the body.
                                ' Numeric fields (ClientId, Id, StateId) go through CStr. For
                                ' example, Id 57 replaces {@userId} with "57". The tokens do not
                                ' overlap, so their order does not matter.
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@company}", CStr(Contact.ClientId))

                                emailTemplate.Body = Replace(emailTemplate.Body, "{@fax}", Contact.Fax)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@name}", Contact.Name)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@pass}", Contact.Password)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@telephone}", Contact.Telephone)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@username}", Contact.UserName)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@email}", Contact.Email)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@userId}", CStr(Contact.Id))
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@address}", Contact.Street)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@city}", Contact.City)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@estate}", CStr(Contact.StateId))
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@cp}", Contact.PostCode)

                                ' The contact's own email is the only recipient.
                                Dim recipients As New List(Of String)
                                recipients.Add(Contact.Email)

                                bl.SendEmail(emailTemplate, recipients)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Msg As String = "EndUserSupplier.SendWelcomeEmail: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Sub

        ''' <summary>
        ''' Same token substitution as the overload above. The only difference is that GeneralConfig
        ''' is passed on to SendEmail; its error prefix also differs.
        ''' </summary>
        Public Overridable Sub SendWelcomeEmail(Contact As CLS_EmployeeUserInfo, GeneralConfig As Welravia.EntityObjects.CLS_WelraviaConfigurationInfo)
            Try
                If Contact IsNot Nothing Then
                    With Contact
                        If Not String.IsNullOrEmpty(.Email) Then
                            Dim bl As New _bl.CLS_EmailTemplate
                            bl.ConnectionString = Me.ConnectionString
                            Dim emailTemplate As CLS_EmailTemplateInfo = bl.GetEmailTemplate(WelcomeEmailTemplateName)
                            If emailTemplate IsNot Nothing Then
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@company}", CStr(Contact.ClientId))

                                emailTemplate.Body = Replace(emailTemplate.Body, "{@fax}", Contact.Fax)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@name}", Contact.Name)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@pass}", Contact.Password)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@telephone}", Contact.Telephone)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@username}", Contact.UserName)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@email}", Contact.Email)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@userId}", CStr(Contact.Id))
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@address}", Contact.Street)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@city}", Contact.City)
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@estate}", CStr(Contact.StateId))
                                emailTemplate.Body = Replace(emailTemplate.Body, "{@cp}", Contact.PostCode)

                                Dim recipients As New List(Of String)
                                recipients.Add(Contact.Email)

                                ' GeneralConfig is handed to the template business object
                                ' unchanged; this class does not read it.
                                bl.SendEmail(emailTemplate, recipients, GeneralConfig)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Msg As String = "EndUser.SendWelcomeEmail: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Sub

        ''' <summary>
        ''' Overload that scopes the lookup by book as well as by contact id.
        ''' </summary>
        Public Function GetContactInfo(ContactId As Integer, BookId As Integer) As CLS_EmployeeUserInfo
            Return Me.m_ContactDAL.GetContactInfo(ContactId, BookId)
        End Function

        ''' <summary>
        ''' Shared field list for this book's template. RFC comes first, then NumEmpleado, then
        ''' every field returned by EndUser.EndUserFieldCollection, in that order.
        ''' GetEndUserEmployeeBookStructure uses the result as its template fields.
        ''' </summary>
        Public Shared Function EndUserEmployeeFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim lista As New CLS_Template_Field_Collection

                ' Each field is a new instance filled through With and then added, so later
                ' changes do not affect earlier entries.
                Dim field As New CLS_Template_Fields
                field = New CLS_Template_Fields
                With field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "RFC"
                    .FieldName = "RFC"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .SpecialValidation = "PersonaFisica_RFC"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = False
                End With
                ' RFC is mandatory, up to 20 characters and section "E", and is tied to the
                ' "PersonaFisica_RFC" special validation.
                lista.Add(field)

                field = New CLS_Template_Fields
                With field
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 120
                    .Description = "NumEmpleado"
                    .Documentation = "NumEmpleado"
                    .FieldName = "NumEmpleado"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    .Width = 437
                End With
                ' NumEmpleado is mandatory, up to 300 characters, in section "E", with tab index
                ' 16.
                lista.Add(field)

                'de aquí hay que extender.
                For Each i As CLS_Template_Fields In EndUser.EndUserFieldCollection
                    ' Appends the shared end-user fields after the two employee-specific ones, so
                    ' the employee fields always lead the list.
                    lista.Add(i)
                Next

                Return lista


            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.EndUserFieldCollection: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Written into the template by GetEndUserEmployeeBookStructure as its version.
        ''' </summary>
        Public Const TemplateVersion As String = "4.2.0.2"

        ''' <summary>
        ''' Builds the structure that describes this book: book info, an explanatory comment and a
        ''' template whose fields come from EndUserEmployeeFieldCollection. Nothing is saved here;
        ''' the structure is only returned.
        ''' </summary>
        Public Function GetEndUserEmployeeBookStructure(AssemblyName As String) As CLS_BookStructure
            Try
                Dim Comment As String = "Book para almacenar a los usuarios finales que se pueden conectar via web."
                Dim Book As New CLS_BookInfo()

                With Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' The last user is taken from the global logged-in user's Login at build time.
                    .LastUser = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                    .Name = BookName
                    .HeaderTableName = BookName
                    .Description = "Usuarios Empleados"
                    .Status = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Online
                    .IsInternalBook = True

                End With

                Dim template As New CLS_Template
                With template
                    .Description = BookName
                    ' Calls the shared field builder, so any change there also changes the
                    ' template returned here.
                    .Fields = EndUserEmployeeFieldCollection()
                    .Version = TemplateVersion
                    .TemplateType = CLS_TemplateInfo.eType.UsuarioEmpleado
                End With

                ' AssemblyName is passed through unchanged into the structure.
                Dim bookStructure As New CLS_BookStructure(AssemblyName, Book, Comment, template)
                Return bookStructure
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.GetEndUserBookStructure: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Filtering follows whatever fields the probe User has set; the DAL decides how they are
        ''' matched.
        ''' </summary>
        Public Function FindBy(User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
            Return Me.m_ContactDAL.FindBy(User)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return Me.m_ContactDAL.GetSimpleHelpTable()
        End Function


        Public Function GetReport(User As String, Name As String, Company As String) As DataTable
            Return Me.m_ContactDAL.GetReport(User, Name, Company)
        End Function


        ''' <summary>
        ''' Builds a probe with only UserName set and reports True when FindBy returns at least one
        ''' row. A null or empty name throws instead of returning False.
        ''' </summary>
        Public Function UserExists(UserName As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    Dim list As List(Of CLS_EmployeeUserInfo) = Nothing
                    Dim User As New CLS_EmployeeUserInfo
                    User.UserName = UserName
                    list = Me.m_ContactDAL.FindBy(User)
                    ' A null list and an empty list are both treated as "not found".
                    If list IsNot Nothing AndAlso list.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Throw New Exception("No recibí el parámetro de usuario.")
                End If

            Catch ex As Exception
                Dim Msg As String = "EndUser.UserExists: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Same probe pattern as UserExists, but the filter is NumEmpleado; it also throws on a
        ''' null or empty argument.
        ''' </summary>
        Public Function UserExistsByNumEmpleado(NumEmpleado As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(NumEmpleado) Then
                    Dim list As List(Of CLS_EmployeeUserInfo) = Nothing
                    Dim User As New CLS_EmployeeUserInfo
                    User.NumEmpleado = NumEmpleado
                    list = Me.m_ContactDAL.FindBy(User)
                    If list IsNot Nothing AndAlso list.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Throw New Exception("No recibí el parámetro de usuario.")
                End If

            Catch ex As Exception
                Dim Msg As String = "EndUser.UserExists: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Same probe pattern with Email as the filter. It has no Try block, so its exceptions
        ''' reach the caller without a prefix.
        ''' </summary>
        Public Function EmailExists(Email As String) As Boolean
            If Not String.IsNullOrEmpty(Email) Then
                Dim list As List(Of CLS_EmployeeUserInfo) = Nothing
                Dim User As New CLS_EmployeeUserInfo
                User.Email = Email
                list = Me.m_ContactDAL.FindBy(User)
                If list IsNot Nothing AndAlso list.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Throw New Exception("No recibí el parámetro de usuario.")
            End If
        End Function


        ''' <summary>
        ''' True only when the name is 7 to 14 characters long and FindBy finds it. Any other
        ''' length, or no match, reaches End Function and returns the Boolean default, False. For
        ''' example, "usuario1" (8 chars) that exists gives True, and "abc" gives False without
        ''' querying.
        ''' </summary>
        Public Function UserIsValid(UserName As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    ' The strict bounds mean 6 characters fails and 15 characters fails.
                    If UserName.Length > 6 AndAlso UserName.Length < 15 Then
                        Dim list As List(Of CLS_EmployeeUserInfo) = Nothing
                        Dim User As New CLS_EmployeeUserInfo
                        User.UserName = UserName
                        list = Me.m_ContactDAL.FindBy(User)
                        If list IsNot Nothing AndAlso list.Count > 0 Then
                            Return True
                        End If
                    End If
                Else
                    Throw New Exception("No recibí el parámetro de usuario.")
                End If
            Catch ex As Exception
                Dim Msg As String = "EndUser.UserExists: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Length-only check. 9 to 14 characters returns True; anything else non-empty falls
        ''' through to the default False. For example, 8 characters gives False and 9 gives True. A
        ''' null or empty password throws.
        ''' </summary>
        Public Shared Function PasswordIsValid(Password As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(Password) Then
                    If Password.Length > 8 AndAlso Password.Length < 15 Then
                        'Aquí podrían ir validaciones de diferentes tipos de dígitos.
                        Return True
                    End If
                Else
                    Throw New Exception("No recibí el parámetro de usuario.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.PasswordIsValid: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Makes sure the welcome template exists. If the lookup finds none, or finds one with a
        ''' non-positive Id, a default template is built and saved under WelcomeEmailTemplateName.
        ''' </summary>
        Public Sub VerifyWelcomeUserEmailTemplate()
            Try
                Dim bl As New _bl.CLS_EmailTemplate
                bl.ConnectionString = Me.ConnectionString
                Dim emailTemplate As CLS_EmailTemplateInfo = bl.GetEmailTemplate(WelcomeEmailTemplateName)
                ' A template with Id 0 or below is treated as not stored, so it is replaced by the
                ' default.
                If emailTemplate Is Nothing OrElse emailTemplate.Id <= 0 Then
                    emailTemplate = New CLS_EmailTemplateInfo
                    With emailTemplate
                        .Name = WelcomeEmailTemplateName
                        .DisplayName = "[Publecom]"
                        .EmailSender = "monitor@mail.example"
                        .Subject = "Bienvenida a usuario"
                        ' The body uses the same {@...} tokens that SendWelcomeEmail substitutes,
                        ' including {@userId} and {@email} inside the confirmation address. A
                        ' token added here must also be substituted there.
                        .Body = "<p>Para poder darlo de alta como usuario de Publecom es necesario que confirme su suscripción.</p>" & vbCrLf & vbCrLf &
                        "<p><b>Importante:</b><br>" & vbCrLf &
                        "Bienvenido al grupo de usuarios de Publecom<br><br>" & vbCrLf & vbCrLf &
                        "Por favor verifique los datos que nos proporcionó:<br>" & vbCrLf &
                        "Nombre: {@name}<br>" & vbCrLf &
                        "Nombre de usuario: {@username}<br>" & vbCrLf &
                        "Correo: {@email}<br>" & vbCrLf &
                        "Empresa: {@company}<br>" & vbCrLf &
                        "Dirección: {@address}<br>" & vbCrLf &
                        "Teléfono: {@telephone}<br>" & vbCrLf &
                        "Fax: {@fax}<br>" & vbCrLf &
                        "Ciudad: {@city}<br>" & vbCrLf &
                        "Estado: {@estate}<br>" & vbCrLf &
                        "Código Postal: {@cp}<br>" & vbCrLf &
                        "</p>" & vbCrLf &
                        "<p>Es necesario que COMPLETE SU REGISTRO, CONFIRMANDO que usted realmente desea pertenecer al grupo de usuarios de Publecom.<br><br>" & vbCrLf & vbCrLf &
                        "¿Cómo hago esto?<br>" & vbCrLf &
                        "PRESIONANDO EN LA LIGA O COPIANDO Y PEGANDO LA LIGA COMPLETA en la barra de navegación de su browser. Debe de obtener una página de confirmación que usted ya es uno más de los miembros.<br>" & vbCrLf &
                        "Gracias.<br>" & vbCrLf &
                        "Para confirmar su registro visite:<br>" & vbCrLf &
                        "http://www.registro.example/publecom/clients/vde/aspnet/activar.asp?ID={@userId}&email={@email}</p>" & vbCrLf
                    End With
                    ' Saved through the same business object that read it, which carries this
                    ' object's connection string.
                    bl.Save(emailTemplate)
                End If

            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.VerifyWelcomeUserEmailTemplate: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Sub

        ''' <summary>
        ''' Finds the help entry for this book by description, or creates one. It returns the
        ''' entry's id, or 0 when BookName has no book id, because the function then ends without an
        ''' explicit Return. It is Shared, so it does not use this object's connection string.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Try
                Dim BlBooks As New CLS_Book
                ' A non-positive id means the book is not registered yet, and no help entry is
                ' looked up or created.
                Dim bookId As Integer = BlBooks.GetId(BookName)
                Dim headerTable As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If bookId > 0 Then
                    Dim dao As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_HELP
                    Dim tabEst As New CLS_TabEstInfo
                    tabEst.Description = "AYUDA-eEndUser"
                    ' Looks for an existing entry by description only; the first match wins when
                    ' there are several.
                    Dim list As List(Of CLS_TabEstInfo) = dao.FindBy(tabEst)
                    If list IsNot Nothing AndAlso list.Count > 0 Then
                        Return list(0).Id
                    Else
                        tabEst.Field1 = "Name"
                        ' The code embeds the book id. For example, book id 12 gives "AF4-12".
                        tabEst.Code = String.Format("AF4-{0}", bookId.ToString)
                        tabEst.Header1 = "Contacto"
                        tabEst.TableName = headerTable
                        ' Returns the id produced by the insert, so later calls find this row by
                        ' its description.
                        Return dao.Insert(tabEst)
                    End If
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.GetOrCreateHelp: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Exposes the BookName constant through the base class's property.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Links the "ClientId" field in section "E" of this book's template to the help id from
        ''' Client.GetOrCreateHelp. It only fills the help id when the field exists and has none
        ''' yet, so repeated calls do not overwrite a help link that is already set.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try
                ' The help id is fetched before the field lookup, so it is obtained even when no
                ' matching field exists.
                Dim HelpId As Integer = Client.GetOrCreateHelp()
                Dim BlBook As New CLS_Book
                Dim Book As CLS_BookInfo = BlBook.GetBook(BookName)
                Dim FieldFilter As New CLS_Template_Fields
                FieldFilter.FieldName = "ClientId"
                FieldFilter.SectionType = "E"c
                ' Filtering by the book's TemplateId keeps the match within this book's template.
                FieldFilter.TemplateId = Book.TemplateId
                Dim fields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(FieldFilter)
                If fields IsNot Nothing AndAlso fields.Count > 0 Then
                    FieldFilter = fields(0)
                    ' A HelpId of 0 means "not linked"; any other value is left as it is.
                    If FieldFilter.HelpId = 0 Then
                        FieldFilter.HelpId = HelpId
                        FieldFilter.Save()
                    End If
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.VerifyHelpinFields: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Sub


    End Class

End Namespace
