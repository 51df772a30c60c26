' Wraps a SOAP web service as a client class. Each remote operation has three parts: a blocking
' method that calls Invoke and casts the first result, two Async overloads that start InvokeAsync,
' and a private handler that turns the completion into a typed Completed event. Requests go to
' Url, which the constructor reads from application settings. The Url and UseDefaultCredentials
' shadows share the useDefaultCredentialsSetExplicitly flag. Because of it, default credentials
' turned on for a localhost endpoint are turned off again when Url moves to a non-local address,
' unless the caller set them. Each async path caches its completion delegate in its own field on
' first use, and CancelAsync with the same userState stops a pending call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace DbMinetraWS
    
    ''' <summary>
    ''' The binding name and XML namespace set here must match the service's contract, or the server
    ''' will not recognise the requests. XmlInclude registers CLS_ELEMENTO_BASE with the
    ''' XmlSerializer, so instances of that type can be written and read where a more general type
    ''' is declared. DebuggerStepThrough makes the debugger step over these members.
    ''' DesignerCategory("code") keeps the class opening as code rather than in a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MinetraSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CLS_ELEMENTO_BASE))>  _
    Public Class Minetra
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback field per operation holds the completion delegate for that
        ''' operation's InvokeAsync call. Each field stays Nothing until the matching Async method
        ''' first runs, then is created once and reused for every later call on this instance.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteRootUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteDbMinetraConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveLicenceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RelationImportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SavePuestoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveRelationImportOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveProductoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteProductoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen credentials through this class, and always true when the
        ''' starting Url is not local. The Url setter only clears UseDefaultCredentials while this
        ''' is False, so a caller's explicit choice is never overwritten.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds a client pointed at the address from application settings. It turns on default
        ''' credentials only when that address passes IsLocalFileSystemWebService.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter. At this point MyBase.Url has not been set yet,
            ' so the setter's check on the old address returns False and leaves credentials alone.
            Me.Url = My.MySettings.Default.PrivoRia_v5_1_0_10_DbMinetraWS_Minetra
            ' A settings value that is not an absolute URI makes the Uri constructor inside
            ' IsLocalFileSystemWebService throw, so construction fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must come after the line above, because the shadowed UseDefaultCredentials
                ' setter has just set the flag to True. Resetting it marks the credentials as
                ' automatic, so a later move to a non-local Url may clear them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local start address the flag is fixed at True, so later Url changes
                ' never alter UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so a change of address can also adjust the credentials. The
        ''' adjustment only happens when the property is set through a Minetra-typed reference.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Clears credentials only when all three hold: the current address is local, the
                ' credentials were turned on automatically, and the new address is not local. For
                ' example, starting on localhost port 8080 and then setting a remote host turns
                ' UseDefaultCredentials off. Moving from one localhost address to another leaves
                ' it on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase directly rather than through the shadowed setter, so the
                    ' flag stays False and the credentials remain marked as automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the condition above must
                ' read the old value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows hides the base property only for references typed as Minetra. Setting
        ''' UseDefaultCredentials through a SoapHttpClientProtocol reference bypasses this setter,
        ''' so the flag is not set and a later Url change may still reset the credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Marks the credentials as the caller's own choice, so the Url setter will not
                ' reset them afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only from its private On...OperationCompleted handler after the
        ''' matching Async call finishes, fails or is cancelled. Handlers run through the
        ''' SendOrPostCallback that InvokeAsync posts, normally on the synchronization context
        ''' captured when the call started.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        Public Event SaveProjectsCompleted As SaveProjectsCompletedEventHandler
        
        Public Event UpdateVersionCompleted As UpdateVersionCompletedEventHandler
        
        Public Event SaveRootUserCompleted As SaveRootUserCompletedEventHandler
        
        Public Event DeleteRootUserCompleted As DeleteRootUserCompletedEventHandler
        
        Public Event SaveUserCompleted As SaveUserCompletedEventHandler
        
        Public Event SaveDbMinetraConnectionCompleted As SaveDbMinetraConnectionCompletedEventHandler
        
        Public Event GetDbMinetraConnectionCompleted As GetDbMinetraConnectionCompletedEventHandler
        
        Public Event DeleteDbMinetraConnectionCompleted As DeleteDbMinetraConnectionCompletedEventHandler
        
        Public Event SaveLicenceCompleted As SaveLicenceCompletedEventHandler
        
        Public Event DeleteLicenseCompleted As DeleteLicenseCompletedEventHandler
        
        Public Event SaveGroupCompleted As SaveGroupCompletedEventHandler
        
        Public Event RelationImportCompleted As RelationImportCompletedEventHandler
        
        Public Event SavePuestoCompleted As SavePuestoCompletedEventHandler
        
        Public Event SaveRelationImportCompleted As SaveRelationImportCompletedEventHandler
        
        Public Event SaveProductoCompleted As SaveProductoCompletedEventHandler
        
        Public Event DeleteProductoCompleted As DeleteProductoCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with wrapped parameters: the request is one element named after the
        ''' operation, holding a child element per parameter. The parameter names, the SOAPAction
        ''' and the namespaces here are part of the wire format, so renaming a parameter changes the
        ''' message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Invoke finds this method by the name passed in and uses its SOAP attributes, so the
            ' string must match the method name exactly. The zero-length array means the operation
            ' sends no parameters.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The response values arrive in an Object array, with the return value at index 0.
            ' Faults and transport errors surface as exceptions from Invoke before this cast runs.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Uses Nothing as the userState, so the call cannot be told apart from other calls that
        ''' also pass Nothing when the completion arrives or when cancelling.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Creates the completion delegate on first use only and caches it in the field, so
            ' repeated calls do not allocate a new delegate.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns as soon as the request is started. The result, error or cancellation is
            ' delivered later to OnHelloWorldOperationCompleted, together with userState.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that the base class passes as arg.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the backing field VB creates for the event. When nothing
            ' is subscribed the completion is dropped, so handlers must be attached before the
            ' call finishes.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies Results, Error, Cancelled and UserState into the operation's own
                ' event-args type. Subscribers should check Error and Cancelled before reading the
                ' result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects() As CLS_ProjectInfo()
            ' Takes no parameters and returns the whole set of projects in one response.
            Dim results() As Object = Me.Invoke("GetProjects", New Object(-1) {})
            ' The response is deserialized as a CLS_ProjectInfo array and cast directly to that
            ' array type.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        Public Overloads Sub GetProjectsAsync()
            Me.GetProjectsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetProjectsAsync(ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            Me.InvokeAsync("GetProjects", New Object(-1) {}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProjects(ByVal Project As CLS_ProjectInfo) As Integer
            ' Sends the single project object. The XmlSerializer writes its public members inside
            ' the Project element.
            Dim results() As Object = Me.Invoke("SaveProjects", New Object() {Project})
            ' The service's integer reply is unboxed into Integer. What the number means is
            ' decided on the server.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProjectsAsync(ByVal Project As CLS_ProjectInfo)
            Me.SaveProjectsAsync(Project, Nothing)
        End Sub
        
        Public Overloads Sub SaveProjectsAsync(ByVal Project As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.SaveProjectsOperationCompleted Is Nothing) Then
                Me.SaveProjectsOperationCompleted = AddressOf Me.OnSaveProjectsOperationCompleted
            End If
            Me.InvokeAsync("SaveProjects", New Object() {Project}, Me.SaveProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveProjectsCompleted(Me, New SaveProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateVersion(ByVal ProjectId As Integer, ByVal Version As String) As Integer
            ' Values are placed in the array in the same order as the method's parameters. Invoke
            ' matches them to the parameters by position, so both lists must stay in step.
            Dim results() As Object = Me.Invoke("UpdateVersion", New Object() {ProjectId, Version})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateVersionAsync(ByVal ProjectId As Integer, ByVal Version As String)
            Me.UpdateVersionAsync(ProjectId, Version, Nothing)
        End Sub
        
        Public Overloads Sub UpdateVersionAsync(ByVal ProjectId As Integer, ByVal Version As String, ByVal userState As Object)
            If (Me.UpdateVersionOperationCompleted Is Nothing) Then
                Me.UpdateVersionOperationCompleted = AddressOf Me.OnUpdateVersionOperationCompleted
            End If
            ' Starts the same operation as UpdateVersion on a background request. ProjectId and
            ' Version are sent exactly as the blocking call would send them.
            Me.InvokeAsync("UpdateVersion", New Object() {ProjectId, Version}, Me.UpdateVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateVersionCompleted(Me, New UpdateVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveRootUser(ByVal User As CLS_SuperUserInfo, ByVal License As String) As Integer
            ' The user object and the License string travel together in one request.
            Dim results() As Object = Me.Invoke("SaveRootUser", New Object() {User, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveRootUserAsync(ByVal User As CLS_SuperUserInfo, ByVal License As String)
            Me.SaveRootUserAsync(User, License, Nothing)
        End Sub
        
        Public Overloads Sub SaveRootUserAsync(ByVal User As CLS_SuperUserInfo, ByVal License As String, ByVal userState As Object)
            If (Me.SaveRootUserOperationCompleted Is Nothing) Then
                Me.SaveRootUserOperationCompleted = AddressOf Me.OnSaveRootUserOperationCompleted
            End If
            ' Like every Async overload here, this one shares its cached delegate across calls.
            ' Concurrent calls are told apart only by the userState each one carries.
            Me.InvokeAsync("SaveRootUser", New Object() {User, License}, Me.SaveRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveRootUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveRootUserCompleted(Me, New SaveRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteRootUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteRootUser(ByVal UserId As Integer, ByVal License As String) As Boolean
            ' This is the only operation here that returns a Boolean, unboxed from results(0).
            Dim results() As Object = Me.Invoke("DeleteRootUser", New Object() {UserId, License})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteRootUserAsync(ByVal UserId As Integer, ByVal License As String)
            Me.DeleteRootUserAsync(UserId, License, Nothing)
        End Sub
        
        Public Overloads Sub DeleteRootUserAsync(ByVal UserId As Integer, ByVal License As String, ByVal userState As Object)
            If (Me.DeleteRootUserOperationCompleted Is Nothing) Then
                Me.DeleteRootUserOperationCompleted = AddressOf Me.OnDeleteRootUserOperationCompleted
            End If
            Me.InvokeAsync("DeleteRootUser", New Object() {UserId, License}, Me.DeleteRootUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteRootUserOperationCompleted(ByVal arg As Object)
            ' Raises DeleteRootUserCompleted only when at least one handler is attached at the
            ' moment the call completes.
            If (Not (Me.DeleteRootUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteRootUserCompleted(Me, New DeleteRootUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveUser(ByVal relation() As String, ByVal UserInfo As CLS_UsuarioInfo, ByVal License As String) As Integer
            ' The relation string array is serialized as a sequence of child elements under
            ' relation. It is sent before UserInfo and License, matching the parameter order.
            Dim results() As Object = Me.Invoke("SaveUser", New Object() {relation, UserInfo, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveUserAsync(ByVal relation() As String, ByVal UserInfo As CLS_UsuarioInfo, ByVal License As String)
            Me.SaveUserAsync(relation, UserInfo, License, Nothing)
        End Sub
        
        Public Overloads Sub SaveUserAsync(ByVal relation() As String, ByVal UserInfo As CLS_UsuarioInfo, ByVal License As String, ByVal userState As Object)
            If (Me.SaveUserOperationCompleted Is Nothing) Then
                Me.SaveUserOperationCompleted = AddressOf Me.OnSaveUserOperationCompleted
            End If
            ' Starts SaveUser on a background request; the same array and objects are sent as in
            ' the blocking call.
            Me.InvokeAsync("SaveUser", New Object() {relation, UserInfo, License}, Me.SaveUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveUserCompleted(Me, New SaveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDbMinetraConnection(ByVal ConnectionInfo As CLS_SQLConnectionInfo, ByVal LicenseId As Integer, ByVal License As String) As Integer
            ' The connection details, the numeric LicenseId and the License string are sent in the
            ' same request.
            Dim results() As Object = Me.Invoke("SaveDbMinetraConnection", New Object() {ConnectionInfo, LicenseId, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal ConnectionInfo As CLS_SQLConnectionInfo, ByVal LicenseId As Integer, ByVal License As String)
            Me.SaveDbMinetraConnectionAsync(ConnectionInfo, LicenseId, License, Nothing)
        End Sub
        
        Public Overloads Sub SaveDbMinetraConnectionAsync(ByVal ConnectionInfo As CLS_SQLConnectionInfo, ByVal LicenseId As Integer, ByVal License As String, ByVal userState As Object)
            If (Me.SaveDbMinetraConnectionOperationCompleted Is Nothing) Then
                Me.SaveDbMinetraConnectionOperationCompleted = AddressOf Me.OnSaveDbMinetraConnectionOperationCompleted
            End If
            Me.InvokeAsync("SaveDbMinetraConnection", New Object() {ConnectionInfo, LicenseId, License}, Me.SaveDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveDbMinetraConnectionCompleted(Me, New SaveDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDbMinetraConnection(ByVal LicenseId As Integer) As CLS_SQLConnectionInfo
            Dim results() As Object = Me.Invoke("GetDbMinetraConnection", New Object() {LicenseId})
            ' Returns the single CLS_SQLConnectionInfo deserialized from the response for the
            ' given LicenseId.
            Return CType(results(0),CLS_SQLConnectionInfo)
        End Function
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal LicenseId As Integer)
            Me.GetDbMinetraConnectionAsync(LicenseId, Nothing)
        End Sub
        
        Public Overloads Sub GetDbMinetraConnectionAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.GetDbMinetraConnectionOperationCompleted Is Nothing) Then
                Me.GetDbMinetraConnectionOperationCompleted = AddressOf Me.OnGetDbMinetraConnectionOperationCompleted
            End If
            ' Starts GetDbMinetraConnection on a background request. The connection info is
            ' delivered to GetDbMinetraConnectionCompleted subscribers rather than returned.
            Me.InvokeAsync("GetDbMinetraConnection", New Object() {LicenseId}, Me.GetDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDbMinetraConnectionCompleted(Me, New GetDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteDbMinetraConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDbMinetraConnection(ByVal ConnectionId As Integer) As Integer
            ' Identifies the connection to remove by its integer ConnectionId alone.
            Dim results() As Object = Me.Invoke("DeleteDbMinetraConnection", New Object() {ConnectionId})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteDbMinetraConnectionAsync(ByVal ConnectionId As Integer)
            Me.DeleteDbMinetraConnectionAsync(ConnectionId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteDbMinetraConnectionAsync(ByVal ConnectionId As Integer, ByVal userState As Object)
            If (Me.DeleteDbMinetraConnectionOperationCompleted Is Nothing) Then
                Me.DeleteDbMinetraConnectionOperationCompleted = AddressOf Me.OnDeleteDbMinetraConnectionOperationCompleted
            End If
            Me.InvokeAsync("DeleteDbMinetraConnection", New Object() {ConnectionId}, Me.DeleteDbMinetraConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteDbMinetraConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteDbMinetraConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteDbMinetraConnectionCompleted(Me, New DeleteDbMinetraConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveLicence", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveLicence(ByVal LicenseInfo As CLS_LicenseInfo) As Integer
            ' The operation name is spelled SaveLicence in the SOAP action, in the Invoke string
            ' and in the method name. All three must keep the same spelling for the call to
            ' resolve.
            Dim results() As Object = Me.Invoke("SaveLicence", New Object() {LicenseInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo)
            Me.SaveLicenceAsync(LicenseInfo, Nothing)
        End Sub
        
        Public Overloads Sub SaveLicenceAsync(ByVal LicenseInfo As CLS_LicenseInfo, ByVal userState As Object)
            If (Me.SaveLicenceOperationCompleted Is Nothing) Then
                Me.SaveLicenceOperationCompleted = AddressOf Me.OnSaveLicenceOperationCompleted
            End If
            Me.InvokeAsync("SaveLicence", New Object() {LicenseInfo}, Me.SaveLicenceOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveLicenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveLicenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveLicenceCompleted(Me, New SaveLicenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteLicense(ByVal LicenseInfo As CLS_LicenseInfo) As Integer
            ' Sends the whole CLS_LicenseInfo object rather than just an identifier.
            Dim results() As Object = Me.Invoke("DeleteLicense", New Object() {LicenseInfo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteLicenseAsync(ByVal LicenseInfo As CLS_LicenseInfo)
            Me.DeleteLicenseAsync(LicenseInfo, Nothing)
        End Sub
        
        Public Overloads Sub DeleteLicenseAsync(ByVal LicenseInfo As CLS_LicenseInfo, ByVal userState As Object)
            If (Me.DeleteLicenseOperationCompleted Is Nothing) Then
                Me.DeleteLicenseOperationCompleted = AddressOf Me.OnDeleteLicenseOperationCompleted
            End If
            Me.InvokeAsync("DeleteLicense", New Object() {LicenseInfo}, Me.DeleteLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteLicenseCompleted(Me, New DeleteLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveGroup", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveGroup(ByVal Group As CLS_GroupInfo, ByVal License As String) As Integer
            ' Sends the group object together with the License string.
            Dim results() As Object = Me.Invoke("SaveGroup", New Object() {Group, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveGroupAsync(ByVal Group As CLS_GroupInfo, ByVal License As String)
            Me.SaveGroupAsync(Group, License, Nothing)
        End Sub
        
        Public Overloads Sub SaveGroupAsync(ByVal Group As CLS_GroupInfo, ByVal License As String, ByVal userState As Object)
            If (Me.SaveGroupOperationCompleted Is Nothing) Then
                Me.SaveGroupOperationCompleted = AddressOf Me.OnSaveGroupOperationCompleted
            End If
            Me.InvokeAsync("SaveGroup", New Object() {Group, License}, Me.SaveGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveGroupCompleted(Me, New SaveGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RelationImport", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RelationImport(ByVal Initials As String, ByVal UserId As Integer, ByVal IdServer As Integer, ByVal IdLocal As Integer, ByVal ProjectId As Integer, ByVal License As String) As Integer
            ' Six values are sent in this fixed order: Initials, UserId, IdServer, IdLocal,
            ' ProjectId, License. Reordering the signature without also reordering this array
            ' would put values under the wrong elements.
            Dim results() As Object = Me.Invoke("RelationImport", New Object() {Initials, UserId, IdServer, IdLocal, ProjectId, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub RelationImportAsync(ByVal Initials As String, ByVal UserId As Integer, ByVal IdServer As Integer, ByVal IdLocal As Integer, ByVal ProjectId As Integer, ByVal License As String)
            Me.RelationImportAsync(Initials, UserId, IdServer, IdLocal, ProjectId, License, Nothing)
        End Sub
        
        Public Overloads Sub RelationImportAsync(ByVal Initials As String, ByVal UserId As Integer, ByVal IdServer As Integer, ByVal IdLocal As Integer, ByVal ProjectId As Integer, ByVal License As String, ByVal userState As Object)
            If (Me.RelationImportOperationCompleted Is Nothing) Then
                Me.RelationImportOperationCompleted = AddressOf Me.OnRelationImportOperationCompleted
            End If
            ' The asynchronous form builds the same six-element array in the same order as
            ' RelationImport.
            Me.InvokeAsync("RelationImport", New Object() {Initials, UserId, IdServer, IdLocal, ProjectId, License}, Me.RelationImportOperationCompleted, userState)
        End Sub
        
        Private Sub OnRelationImportOperationCompleted(ByVal arg As Object)
            If (Not (Me.RelationImportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RelationImportCompleted(Me, New RelationImportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SavePuesto", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SavePuesto(ByVal Puesto As CLS_PuestoInfo, ByVal License As String) As Integer
            ' Sends the CLS_PuestoInfo object together with the License string.
            Dim results() As Object = Me.Invoke("SavePuesto", New Object() {Puesto, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SavePuestoAsync(ByVal Puesto As CLS_PuestoInfo, ByVal License As String)
            Me.SavePuestoAsync(Puesto, License, Nothing)
        End Sub
        
        Public Overloads Sub SavePuestoAsync(ByVal Puesto As CLS_PuestoInfo, ByVal License As String, ByVal userState As Object)
            If (Me.SavePuestoOperationCompleted Is Nothing) Then
                Me.SavePuestoOperationCompleted = AddressOf Me.OnSavePuestoOperationCompleted
            End If
            Me.InvokeAsync("SavePuesto", New Object() {Puesto, License}, Me.SavePuestoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSavePuestoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SavePuestoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SavePuestoCompleted(Me, New SavePuestoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveRelationImport", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveRelationImport() As Integer
            ' Sends an empty parameter list; the call carries nothing beyond the operation name.
            Dim results() As Object = Me.Invoke("SaveRelationImport", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveRelationImportAsync()
            Me.SaveRelationImportAsync(Nothing)
        End Sub
        
        Public Overloads Sub SaveRelationImportAsync(ByVal userState As Object)
            If (Me.SaveRelationImportOperationCompleted Is Nothing) Then
                Me.SaveRelationImportOperationCompleted = AddressOf Me.OnSaveRelationImportOperationCompleted
            End If
            Me.InvokeAsync("SaveRelationImport", New Object(-1) {}, Me.SaveRelationImportOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveRelationImportOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveRelationImportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveRelationImportCompleted(Me, New SaveRelationImportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveProducto", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveProducto(ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal ProjectId As String, ByVal License As String) As Integer
            ' ProjectId is declared as String here, whereas UpdateVersion and RelationImport take
            ' it as Integer. The serializer writes whichever type the signature declares.
            Dim results() As Object = Me.Invoke("SaveProducto", New Object() {SateliteInfo, ProjectId, License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveProductoAsync(ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal ProjectId As String, ByVal License As String)
            Me.SaveProductoAsync(SateliteInfo, ProjectId, License, Nothing)
        End Sub
        
        Public Overloads Sub SaveProductoAsync(ByVal SateliteInfo As CLS_ProductoSatelliteInfo, ByVal ProjectId As String, ByVal License As String, ByVal userState As Object)
            If (Me.SaveProductoOperationCompleted Is Nothing) Then
                Me.SaveProductoOperationCompleted = AddressOf Me.OnSaveProductoOperationCompleted
            End If
            ' Starts SaveProducto on a background request with the same three values as the
            ' blocking call.
            Me.InvokeAsync("SaveProducto", New Object() {SateliteInfo, ProjectId, License}, Me.SaveProductoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveProductoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveProductoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveProductoCompleted(Me, New SaveProductoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProducto", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProducto(ByVal Id As Integer) As Integer
            ' Identifies the product to remove by its integer Id alone.
            Dim results() As Object = Me.Invoke("DeleteProducto", New Object() {Id})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteProductoAsync(ByVal Id As Integer)
            Me.DeleteProductoAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub DeleteProductoAsync(ByVal Id As Integer, ByVal userState As Object)
            If (Me.DeleteProductoOperationCompleted Is Nothing) Then
                Me.DeleteProductoOperationCompleted = AddressOf Me.OnDeleteProductoOperationCompleted
            End If
            Me.InvokeAsync("DeleteProducto", New Object() {Id}, Me.DeleteProductoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProductoOperationCompleted(ByVal arg As Object)
            ' Raises DeleteProductoCompleted only when at least one handler is attached at the
            ' moment the call completes.
            If (Not (Me.DeleteProductoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProductoCompleted(Me, New DeleteProductoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is Protected, and this shadow makes it callable from outside the
        ''' class. Pass the same userState object given to the Async call you want to cancel. Its
        ''' Completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as local for the credential rules. Both the
        ''' constructor and the Url setter call it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Treats Nothing or the empty string as not local, so a client with no address yet
            ' never triggers the credential reset.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string must parse as an absolute URI. Otherwise the Uri constructor throws
            ' UriFormatException to the caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Local means the host is exactly localhost, compared ignoring case, and the port is
            ' 1024 or higher. For example, localhost on port 8080 gives True. localhost with no
            ' port uses the scheme default of 80 and gives False, and a loopback IP address gives
            ' False because only the host name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every address that fails the host or port test, including remote hosts, ends here as
            ' not local.
            Return false
        End Function
    End Class
    
End Namespace
