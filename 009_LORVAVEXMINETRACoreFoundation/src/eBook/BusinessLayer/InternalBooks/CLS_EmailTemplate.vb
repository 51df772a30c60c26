' Provides the business operations for the email template book: reading, searching, saving and
' sending templates. Every database call goes through the one data-layer object held in
' m_EmailTemplateDAL, whose connection string is exposed as this class's ConnectionString. Save
' and both SendEmail overloads first call ConfigurationisValid, which throws on the first broken
' rule instead of returning False. Sending needs an SMTP server in the configuration and sends one
' message per usable recipient, either directly or through a web service proxy, depending on a
' flag on the template. GetTemplateFieldStruct describes the edit form for the book, and errors
' are written to the console and rethrown.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.BusinessLayer.CLS_Email
Imports System.ComponentModel
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_EmailTemplate
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Internal Defintions"
        ''' <summary>
        ''' Exposed through BookName for IInternalBook and the same for every instance.
        ''' </summary>
        Private Const m_BookName As String = "EmailTemplate_Sist"
        Private Const m_BookDescription As String = "Plantillas de Email"
        ''' <summary>
        ''' Created by its initializer, so it exists before any constructor code runs, and every
        ''' read, write and duplicate-name check below goes through it.
        ''' </summary>
        Private m_EmailTemplateDAL As New DataLayer.InternalBooks.CLS_EmailTemplate
        Private Const m_Version As String = "4.1.8.0"
        Public Const m_FixedTableName As Boolean = True


#End Region

#Region "Properties"

        ''' <summary>
        ''' This is the object name
        ''' </summary>
        <Description("Indicates the name of the book."),
        Category("Configuration"),
        Browsable(False),
        [ReadOnly](False),
        Bindable(False),
        DesignOnly(False)>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Has no backing field of its own: the value is stored on the data-layer object, so
        ''' setting it here changes the connection every later call uses.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_EmailTemplateDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_EmailTemplateDAL.ConnectionString = value
            End Set
        End Property
#End Region
#Region "constructors"
        ''' <summary>
        ''' Needs no setup because the data-layer field is already initialised; callers only need to
        ''' set ConnectionString before database calls.
        ''' </summary>
        Public Sub New()
        End Sub
#End Region

        ''' <summary>
        ''' Recuperar un objeto de plantilla del libro de plantillas del Sistema
        ''' </summary>
        ''' <param name="Id">Código de la plantilla a recuperar</param>
        ''' <returns>Plantilla recuperada</returns>
        Public Function GetEmailTemplate(ByVal Id As Integer) As CLS_EmailTemplateInfo
            ' Whatever the data layer returns is passed straight back; ConfigurationisValid treats
            ' a Nothing result as "not found".
            Return m_EmailTemplateDAL.GetEmailTemplate(Id)
        End Function
        ''' <summary>
        ''' Recuperar un objeto de plantilla del libro de plantillas del Sistema
        ''' </summary>
        ''' <param name="Name">Nombre único de la plantilla a recuperar</param>
        ''' <returns>Plantilla recuperada</returns>
        Public Function GetEmailTemplate(ByVal Name As String) As CLS_EmailTemplateInfo
            ' The same name lookup is what ConfigurationisValid uses to detect duplicate names for
            ' new templates.
            Return m_EmailTemplateDAL.GetEmailTemplate(Name)
        End Function

        ''' <summary>
        ''' Guardar la plantilla especificada 
        ''' </summary>
        ''' <param name="EmailTemplateInfo">Plantilla que desea guardar</param>
        ''' <returns>Código de la plantilla insertada o modificada</returns>
        Public Function Save(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo) As Integer
            Try
                ' Validation either returns True or throws, so once past this line the result is
                ' whatever Insert or Update returns.
                If (ConfigurationisValid(EmailTemplateInfo)) Then
                    ' An Id of 0 marks a template that has never been stored; any other Id,
                    ' including a negative one, goes to Update.
                    If EmailTemplateInfo.Id = 0 Then
                        Return m_EmailTemplateDAL.Insert(EmailTemplateInfo)
                    Else
                        Return m_EmailTemplateDAL.Update(EmailTemplateInfo)
                    End If
                End If
            Catch ex As Exception
                ' The message is logged with the method prefix and the same exception is rethrown,
                ' so a validation failure is logged twice: once here and once in
                ' ConfigurationisValid.
                System.Console.WriteLine("CLS_EmailTemplate.Save: " & ex.Message)
                Throw ex
            End Try


        End Function


#Region "Private stuff"
        ''' <summary>
        ''' Checks run in a fixed order and the first failure throws with its own message. For
        ''' example, an empty sender reports the missing sender and never reaches the address-format
        ''' check.
        ''' </summary>
        Private Function ConfigurationisValid(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo) As Boolean
            Try
                ' Tested first so the With block below can read members without a null reference.
                If EmailTemplateInfo Is Nothing Then Throw New Exception("No recibí la plantilla de correo que desea validar.")
                With EmailTemplateInfo
                    If String.IsNullOrEmpty(.Name) Then Throw New Exception("Debe especificar el nombre de la plantilla de correo.")
                    If (String.IsNullOrEmpty(.EmailSender)) Then Throw New Exception("Debe especificar la dirección de correo del remitente.")
                    ' IsValidEmailAddress comes from the imported CLS_Email module. Presence is
                    ' checked before format, so an empty sender gets its own message.
                    If (Not IsValidEmailAddress(.EmailSender)) Then Throw New Exception("La dirección de correo especificada no es válida.")
                    If String.IsNullOrEmpty(.DisplayName) Then Throw New Exception("Debe especificar el nombre a desplegar en el campo de remitente.")
                    If String.IsNullOrEmpty(.Body) Then Throw New Exception("Debe especificar el cuerpo del correo electrónico.")

                    ' The name-clash lookup runs only for templates not yet stored (Id 0); updates
                    ' skip it.
                    If .Id = 0 Then
                        Dim testTemplate = Me.m_EmailTemplateDAL.GetEmailTemplate(.Name)
                        If testTemplate IsNot Nothing Then
                            ' A lookup that returns Nothing, or a record with Id 0 or less, means
                            ' the name is free.
                            If testTemplate.Id > 0 Then
                                Throw New Exception("El nombre de la plantilla seleccionada ya existe.")
                            End If
                        End If
                    End If

                End With

                Return True
            Catch ex As Exception
                ' The exception is logged here and rethrown, so callers see the same message again
                ' in their own catch block.
                System.Console.WriteLine("CLS_EmailTemplate.ConfigurationisValid: " & ex.Message)
                Throw ex
            End Try
        End Function
#End Region

        ''' <summary>
        ''' Envíar un correo con la presentación dada a cada uno de los correos
        ''' </summary>
        ''' <param name="EmailTemplateInfo">El objeto de plantilla a enviar</param>
        ''' <param name="TargetAddress">La lista de direcciones a las que se mandará la plantilla</param>
        Public Function SendEmail(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo,
                                  ByVal TargetAddress As List(Of String)) As Integer
            ' A one-element array reused for every recipient, because the SMTP helper takes an
            ' array of addresses; each message goes to exactly one address.
            Dim address(0) As String
            Try
                ' Validation also runs before sending. For an unsaved template (Id 0) this means a
                ' database lookup by name, so the connection must already be set.
                If (ConfigurationisValid(EmailTemplateInfo)) Then
                    Dim templateToSend = EmailTemplateInfo
                    ' This overload loads the client configuration itself on every call; the
                    ' overload below takes it from the caller.
                    Dim mConfigMgr As New CLS_ClientConfiguration
                    Dim GeneralConfig = mConfigMgr.GetConfig

                    ' A missing or empty SMTP server stops the send before any message goes out.
                    ' This applies to both routes, since both pass the same server settings.
                    If Not String.IsNullOrEmpty(GeneralConfig.SmtpServer) Then
                        ' A Nothing or empty list sends nothing and finishes without error.
                        If TargetAddress IsNot Nothing AndAlso TargetAddress.Count > 0 Then
                            For Each item In TargetAddress
                                If item IsNot Nothing AndAlso item.Trim <> "" AndAlso IsValidEmailAddress(item) Then
                                    address(0) = item
                                    Try
                                        ' The template flag chooses the route: False uses the SMTP
                                        ' helper with the address array, True uses the web service
                                        ' proxy with the single address string.
                                        If (Not templateToSend.SendViaMinetraWebService) Then
                                            SendEmailMessage(GeneralConfig.SmtpServer, GeneralConfig.SmtpPort,
                             GeneralConfig.SmtpLogin, GeneralConfig.SmtpPass,
                             templateToSend.EmailSender, templateToSend.DisplayName,
                             address, templateToSend.Subject,
                             templateToSend.Body)

                                        Else
                                            ' A new proxy is created for each recipient.
                                            Dim myWS As New CoreFoundation.MinetraToolService.Service1
                                            myWS.SendEmail(GeneralConfig.SmtpServer, GeneralConfig.SmtpPort,
                             GeneralConfig.SmtpLogin, GeneralConfig.SmtpPass,
                             templateToSend.EmailSender, templateToSend.DisplayName, templateToSend.Subject,
                             templateToSend.Body, item)

                                        End If
                                    Catch ex As Exception
                                        ' Rethrowing here ends the loop: addresses before the
                                        ' failing one have already been sent, and later ones get
                                        ' nothing.
                                        Throw ex
                                    End Try
                                End If
                            Next
                        End If

                    Else
                        ' This is caught by the outer handler, logged and rethrown to the caller.
                        Throw New Exception("No es posible enviar el correo debido a que no ha configurado un servidor smtp en la opción F5 de welravia.")
                    End If


                End If
            Catch ex As Exception
                System.Console.WriteLine("CLS_EmailTemplate.SendEmail: " & ex.Message)
                ' No path sets a return value, so a call that completes returns the Integer
                ' default of 0.
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Envíar un correo con la presentación dada a cada uno de los correos
        ''' </summary>
        ''' <param name="EmailTemplateInfo">El objeto de plantilla a enviar</param>
        ''' <param name="TargetAddress">La lista de direcciones a las que se mandará la plantilla</param>
        Public Function SendEmail(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo,
                                  ByVal TargetAddress As List(Of String),
                                  GeneralConfig As CLS_WelraviaConfigurationInfo) As Integer
            ' Behaves like the overload above but uses the configuration passed in. GeneralConfig
            ' is read without a Nothing check, so callers must supply one.
            Dim address(0) As String
            Try
                If (ConfigurationisValid(EmailTemplateInfo)) Then
                    Dim templateToSend = EmailTemplateInfo

                    ' As above, an empty server aborts both sending routes before the recipient
                    ' loop.
                    If Not String.IsNullOrEmpty(GeneralConfig.SmtpServer) Then
                        If TargetAddress IsNot Nothing AndAlso TargetAddress.Count > 0 Then
                            For Each item In TargetAddress
                                ' Same recipient filter as the other overload: each accepted
                                ' address is sent separately.
                                If item IsNot Nothing AndAlso item.Trim <> "" AndAlso IsValidEmailAddress(item) Then
                                    address(0) = item
                                    Try
                                        ' False sends through the SMTP helper with the one-element
                                        ' array; True sends through the web service proxy with the
                                        ' plain address.
                                        If (Not templateToSend.SendViaMinetraWebService) Then
                                            SendEmailMessage(GeneralConfig.SmtpServer, GeneralConfig.SmtpPort,
                             GeneralConfig.SmtpLogin, GeneralConfig.SmtpPass,
                             templateToSend.EmailSender, templateToSend.DisplayName,
                             address, templateToSend.Subject,
                             templateToSend.Body)

                                        Else
                                            Dim myWS As New CoreFoundation.MinetraToolService.Service1
                                            myWS.SendEmail(GeneralConfig.SmtpServer, GeneralConfig.SmtpPort,
                             GeneralConfig.SmtpLogin, GeneralConfig.SmtpPass,
                             templateToSend.EmailSender, templateToSend.DisplayName,
                             templateToSend.Subject,
                             templateToSend.Body, item)

                                        End If
                                    Catch ex As Exception
                                        ' A failure for one recipient stops all remaining sends in
                                        ' the list.
                                        Throw ex
                                    End Try
                                End If
                            Next
                        End If

                    Else
                        Throw New Exception("No es posible enviar el correo debido a que no ha configurado un servidor smtp en la opción F5 de welravia.")
                    End If


                End If
            Catch ex As Exception
                System.Console.WriteLine("CLS_EmailTemplate.SendEmail: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Búsqueda de plantillas en el libro de plantillas
        ''' </summary>
        Public Function FindBy(Template As CLS_EmailTemplateInfo) As List(Of CLS_EmailTemplateInfo)
            ' The given template acts as the search criteria; matching is done entirely by the
            ' data layer.
            Return m_EmailTemplateDAL.FindBy(Template)
        End Function
        ''' <summary>
        ''' Tabla de ayuda para los campos de consulta
        ''' </summary>
        Public Function GetSimpleHelpTable() As System.Data.DataTable
            ' The help table comes unchanged from the data layer.
            Return m_EmailTemplateDAL.GetSimpleHelpTable
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        ''' <summary>
        ''' Flag que indica si libro desplegara su tabla en forma 
        ''' de que la tabla de datos sea fija o dinámica.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns a literal True rather than reading m_FixedTableName.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds the list of form field descriptors for editing a template: position, type,
        ''' length, mandatory flag and tab order, all in section "E". Rows step down 20 units per
        ''' field (5, 25, 45, 65, 85) and tab indexes step by 4.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Stays Nothing until every field has been added; the catch block rethrows, so the
            ' function either returns the full collection or throws.
            Dim result As CLS_Template_Field_Collection = Nothing

            Try
                Dim newCollection As New CLS_Template_Field_Collection


                Dim newField As New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre"
                    .FieldName = "name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    ' The "E"c suffix makes this a Char literal, which SectionType takes.
                    .SectionType = "E"c
                    .TabIndex = 0
                    .Width = 200
                End With
                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Dirección Saliente"
                    .FieldName = "EmailSender"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre a desplegar"
                    .FieldName = "DisplayName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                    .Width = 400
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Asunto"
                    .FieldName = "Subject"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                    .Width = 400
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Cuerpo"
                    .FieldName = "Body"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    ' This is the largest length in the form, giving the body up to 4000
                    ' characters.
                    .Length = 4000
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    .Width = 400
                End With

                newCollection.Add(newField)

                ' This field and the one after it use Body's Coord_Y of 85 and TabIndex of 16.
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Tipo de cuenta de correo"
                    .FieldName = "ProgramSec"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    .Width = 400
                End With

                newCollection.Add(newField)

                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Id de la seccion"
                    .FieldName = "IdSec"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    .Width = 400
                End With

                newCollection.Add(newField)

                ' The last field continues the pattern at Coord_Y 105 and TabIndex 20, with a
                ' narrower width of 112.
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Enviar x WebService"
                    .FieldName = "SendViaWebService"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                    .Width = 112
                End With

                newCollection.Add(newField)

                result = newCollection

            Catch ex As Exception
                System.Console.WriteLine("CLS_EmailTemplate.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try

            ' Only reached after a successful build, so the value is the full collection.
            Return result
        End Function
    End Class
End Namespace
