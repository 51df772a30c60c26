' Client proxy for a SOAP web service that offers a test call and four mail-sending operations,
' built on SoapHttpClientProtocol. Each operation has a blocking method that calls Invoke and
' casts element 0 of the returned array, and a pair of Async methods that call InvokeAsync with a
' cached callback. That callback wraps the InvokeCompletedEventArgs in an operation-specific
' event-args class and raises the matching Completed event. The constructor reads the endpoint
' from application settings, and the shadowed Url and UseDefaultCredentials properties decide
' together whether the process's default credentials are sent, based on whether the address is
' localhost on a port of 1024 or above.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace MinetraToolService
    
    ''' <summary>
    ''' Names the SOAP binding whose operations this class implements; every request and response
    ''' element below uses the same namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callbacks, one per operation, are created on the first async call and reused
        ''' afterwards.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmail1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmail2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendInvoiceEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' While False, the Url setter may switch default credentials off when the address moves
        ''' away from localhost; once True it never does.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' A localhost address on a port of 1024 or above turns default credentials on without
        ''' marking them as chosen, so a later move to a remote Url turns them off again; any other
        ''' address leaves the base value and marks the choice as made.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The address comes from application settings, and the assignment runs the shadowed
            ' Url setter below.
            Me.Url = My.MySettings.Default.PrivoRia_MinetraToolService_Service1
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the previous line, because the shadowed UseDefaultCredentials
                ' setter sets this flag to True; resetting it keeps the choice implicit so the Url
                ' setter can still undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Nothing later sets this flag back to False, so for a non-local starting address
                ' Url changes never touch credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can also adjust credentials; code that
        ''' reaches this object through a base-class reference skips that logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the credential
                ' choice was implicit, and the new address is not local. Moving from
                ' localhost:8080 to a remote host clears the credentials; moving to localhost:9000
                ' keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit-choice flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment, even of the current value, records that the caller
        ''' chose credentials explicitly.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised through the synchronization context captured by InvokeAsync when the matching
        ''' call completes, fails or is cancelled; handlers read the value from e.Result.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event SendEmailCompleted As SendEmailCompletedEventHandler
        
        Public Event SendEmail1Completed As SendEmail1CompletedEventHandler
        
        Public Event SendEmail2Completed As SendEmail2CompletedEventHandler
        
        Public Event SendInvoiceEmailCompleted As SendInvoiceEmailCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' The argument array is empty because the operation takes no parameters; element 0 of
            ' the reply is the string result.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' With no user state, the completion event's UserState is Nothing.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is built once per proxy instance and reused by every later call of this
            ' operation.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync uses this name to find the proxy method and its SOAP attributes, so it
            ' must match that method's name or MessageName.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs passed back by the base class and copies its
        ''' Results, Error, Cancelled and UserState into the typed args.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the event's hidden backing delegate; with no handlers
            ' attached, the reply and any Error are dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped document/literal call whose SOAP action and wrapper elements name the server's
        ''' single-recipient operation, which differs from the CLR name SendEmail shared by three
        ''' overloads here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendEmailForOneReceipt", RequestElementName:="SendEmailForOneReceipt", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendEmailForOneReceiptResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String) As <System.Xml.Serialization.XmlElementAttribute("SendEmailForOneReceiptResult")> Boolean
            ' The nine strings are serialized as wrapped elements in this order; SmtpPort is sent
            ' as text, not as a number.
            Dim results() As Object = Me.Invoke("SendEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail})
            ' Invoke throws SoapException when the server returns a fault, so the Boolean here is
            ' the server's own answer.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String)
            Me.SendEmailAsync(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Nothing)
        End Sub
        
        Public Overloads Sub SendEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail As String, ByVal userState As Object)
            ' Keeping a separate cached delegate for each operation routes each completion to its
            ' own event.
            If (Me.SendEmailOperationCompleted Is Nothing) Then
                Me.SendEmailOperationCompleted = AddressOf Me.OnSendEmailOperationCompleted
            End If
            ' The serializer maps the array to the parameters by position, so the order must match
            ' the synchronous single-recipient overload.
            Me.InvokeAsync("SendEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail}, Me.SendEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmailCompleted(Me, New SendEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MessageName gives this overload the distinct name SendEmail1, which Invoke and
        ''' InvokeAsync use to tell it apart from the other two SendEmail overloads; the server
        ''' operation is the many-recipient one.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="SendEmail1"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendEmailForManyReceipts", RequestElementName:="SendEmailForManyReceipts", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendEmailForManyReceiptsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String) As <System.Xml.Serialization.XmlElementAttribute("SendEmailForManyReceiptsResult")> Boolean
            ' The ReceiptEmail array is serialized as one wrapper element with a child element for
            ' each address.
            Dim results() As Object = Me.Invoke("SendEmail1", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Async methods carry the message name SendEmail1 because all three synchronous
        ''' overloads share the CLR name SendEmail.
        ''' </summary>
        Public Overloads Sub SendEmail1Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String)
            Me.SendEmail1Async(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Nothing)
        End Sub
        
        Public Overloads Sub SendEmail1Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal userState As Object)
            If (Me.SendEmail1OperationCompleted Is Nothing) Then
                Me.SendEmail1OperationCompleted = AddressOf Me.OnSendEmail1OperationCompleted
            End If
            ' The message name is passed here, not SendEmail; SendEmail would resolve to the
            ' single-recipient overload and its message format.
            Me.InvokeAsync("SendEmail1", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail}, Me.SendEmail1OperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmail1OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmail1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wrapping the reply in SendEmail1CompletedEventArgs gives handlers a typed
                ' Boolean Result.
                RaiseEvent SendEmail1Completed(Me, New SendEmail1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' MessageName SendEmail2 separates this overload, which sends one attachment to many
        ''' recipients.
        ''' </summary>
        <System.Web.Services.WebMethodAttribute(MessageName:="SendEmail2"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendAttachmentForManyReceipts", RequestElementName:="SendAttachmentForManyReceipts", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendAttachmentForManyReceiptsResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal Attachment() As Byte, ByVal AttachmentFileName As String) As <System.Xml.Serialization.XmlElementAttribute("SendAttachmentForManyReceiptsResult")> Boolean
            ' The DataType on Attachment makes it travel base64-encoded in the XML body, which
            ' grows it by about a third; a 300 KB file becomes roughly 400 KB of text.
            Dim results() As Object = Me.Invoke("SendEmail2", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendEmail2Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal Attachment() As Byte, ByVal AttachmentFileName As String)
            Me.SendEmail2Async(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName, Nothing)
        End Sub
        
        Public Overloads Sub SendEmail2Async(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal Attachment() As Byte, ByVal AttachmentFileName As String, ByVal userState As Object)
            If (Me.SendEmail2OperationCompleted Is Nothing) Then
                Me.SendEmail2OperationCompleted = AddressOf Me.OnSendEmail2OperationCompleted
            End If
            ' The argument order must match the SendEmail2 overload: recipients, then attachment
            ' bytes, then the attachment's file name.
            Me.InvokeAsync("SendEmail2", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, Attachment, AttachmentFileName}, Me.SendEmail2OperationCompleted, userState)
        End Sub
        
        Private Sub OnSendEmail2OperationCompleted(ByVal arg As Object)
            If (Not (Me.SendEmail2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendEmail2Completed(Me, New SendEmail2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The attribute supplies the server's operation and element names, which differ from the
        ''' CLR name; no MessageName is needed because this method is not overloaded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendInvoiceByEmail", RequestElementName:="SendInvoiceByEmail", RequestNamespace:="http://tempuri.org/", ResponseElementName:="SendInvoiceByEmailResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendInvoiceEmail(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal PDFData() As Byte, ByVal PDFFileName As String) As <System.Xml.Serialization.XmlElementAttribute("SendInvoiceByEmailResult")> Boolean
            ' CFDXML travels as a string element, so its markup is escaped inside the SOAP body,
            ' while PDFData travels as base64; each is paired with its own file-name argument.
            Dim results() As Object = Me.Invoke("SendInvoiceEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendInvoiceEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, ByVal PDFData() As Byte, ByVal PDFFileName As String)
            Me.SendInvoiceEmailAsync(SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName, Nothing)
        End Sub
        
        Public Overloads Sub SendInvoiceEmailAsync(ByVal SmtpServer As String, ByVal SmtpPort As String, ByVal SmtpUser As String, ByVal SmtpPass As String, ByVal SenderEmail As String, ByVal DisplayName As String, ByVal Subject As String, ByVal Body As String, ByVal ReceiptEmail() As String, ByVal CFDXML As String, ByVal XMLFileName As String, ByVal PDFData() As Byte, ByVal PDFFileName As String, ByVal userState As Object)
            If (Me.SendInvoiceEmailOperationCompleted Is Nothing) Then
                Me.SendInvoiceEmailOperationCompleted = AddressOf Me.OnSendInvoiceEmailOperationCompleted
            End If
            ' Thirteen arguments in the same order as the synchronous method; userState is passed
            ' separately, not in the array.
            Me.InvokeAsync("SendInvoiceEmail", New Object() {SmtpServer, SmtpPort, SmtpUser, SmtpPass, SenderEmail, DisplayName, Subject, Body, ReceiptEmail, CFDXML, XMLFileName, PDFData, PDFFileName}, Me.SendInvoiceEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendInvoiceEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendInvoiceEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive a typed Boolean Result instead of the raw object array.
                RaiseEvent SendInvoiceEmailCompleted(Me, New SendInvoiceEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this userState; its Completed event then reports
        ''' Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only for the host localhost, compared without regard to case, on a port of
        ''' 1024 or above. localhost:8080 passes; localhost without a port uses 80 for http and
        ''' fails; a remote host on port 8080 fails.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed address, so a bad
            ' setting fails in the constructor or the Url setter instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Handler signature for HelloWorldCompleted; sender is the Service1 proxy that raised the
    ''' event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    ''' <summary>
    ''' Typed event data for HelloWorld: it holds the raw result array and exposes element 0 as a
    ''' string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws InvalidOperationException if the call was cancelled, or a
                ' TargetInvocationException wrapping Error if it failed, so handlers should check
                ' Cancelled and Error before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendEmailCompleted, raised for the single-recipient send.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub SendEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendEmailCompletedEventArgs)
    
    ''' <summary>
    ''' Event data for the single-recipient send; Result carries the server's Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Same guard as the other Result getters: a failed or cancelled call throws here
                ' instead of yielding False.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendEmail1Completed, the many-recipient send.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub SendEmail1CompletedEventHandler(ByVal sender As Object, ByVal e As SendEmail1CompletedEventArgs)
    
    ''' <summary>
    ''' Event data for the many-recipient send, built by OnSendEmail1OperationCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendEmail1CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Checks for failure or cancellation before casting element 0 to Boolean.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendEmail2Completed, the send with an attachment.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub SendEmail2CompletedEventHandler(ByVal sender As Object, ByVal e As SendEmail2CompletedEventArgs)
    
    ''' <summary>
    ''' Event data for the attachment send; the bytes sent are not part of the reply, only the
    ''' Boolean result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendEmail2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Checks for failure or cancellation before casting element 0 to Boolean.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for SendInvoiceEmailCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub SendInvoiceEmailCompletedEventHandler(ByVal sender As Object, ByVal e As SendInvoiceEmailCompletedEventArgs)
    
    ''' <summary>
    ''' Event data for the invoice send, built from the InvokeCompletedEventArgs of that call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SendInvoiceEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for a failed or cancelled invoice send; otherwise returns the server's
                ' Boolean from element 0.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
