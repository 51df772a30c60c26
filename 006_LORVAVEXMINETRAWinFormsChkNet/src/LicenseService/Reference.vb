' Wraps a remote SOAP web service in one client class, so the program can call its serial,
' license, project, CFDI and library operations as ordinary methods. Each operation has three
' parts. A blocking method hands its arguments to Invoke and casts the first result. Two Async
' overloads call InvokeAsync with a completion callback. A private callback turns the finished
' call into a typed event. The constructor reads the endpoint from application settings. The Url
' and UseDefaultCredentials properties share one flag, so default credentials switched on for a
' local endpoint are switched off when the address moves to another host, unless the caller set
' them directly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LicenseService
    
    ''' <summary>
    ''' Client proxy whose SOAP binding is named ServiceSoap. It derives from
    ''' SoapHttpClientProtocol, which serializes each call into a SOAP envelope and posts it over
    ''' HTTP. DebuggerStepThrough makes the debugger step over these members rather than into them.
    ''' DesignerCategory("code") makes the IDE open the class as code and not in a designer. All
    ''' remote behaviour lives on the server; this class only maps method calls to SOAP messages and
    ''' results back to typed values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for asynchronous HelloWorld calls. It stays Nothing until the first
        ''' HelloWorldAsync call, which creates it; every later call reuses the same delegate. Each
        ''' of the sibling OperationCompleted fields below follows the same lazy pattern for its own
        ''' operation.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSerialTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateVerificationDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientTableForLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectTableForSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectAllInfoTableOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectDatabaseUsesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterCFDIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExisteCFDIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TieneFoliosActivosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PuedeTibrarCFDIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecuperaCFDIOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ObtenCategoriasDeBibliotecasOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ObtenLicenciasBibliotecasOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ObtenProyectosBibliotecasOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by the caller (True) or switched on
        ''' only because the endpoint looked local (False). The Url setter reads this flag to decide
        ''' whether it may turn default credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy for the configured endpoint. Callers can change Url or the credential
        ''' settings after construction but before the first call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url property below, not straight to the base class. The
            ' address comes from the project's settings, so changing the endpoint means editing
            ' that setting rather than this code.
            Me.Url = My.MySettings.Default.CHK_NETWinForms_LicenseService_Service
            ' Example: a setting pointing at localhost on port 8080 passes the local test, so
            ' default credentials are turned on automatically. A host other than localhost, or a
            ' port below 1024, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Marks the credentials as switched on automatically, so a later move to a
                ' non-local Url may undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint nothing is changed, and the flag is set True. Later Url
                ' changes therefore never touch UseDefaultCredentials unless the caller resets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that every address change, including the one in the constructor,
        ''' can re-check the credential choice.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Turns default credentials off only when all three conditions hold: the current
                ' address is local, the credentials were enabled automatically, and the new
                ' address is not local. Example: moving from localhost:8080 to another host resets
                ' them. Moving from localhost:8080 to localhost:9090 keeps them. If the caller had
                ' assigned UseDefaultCredentials, the flag is True and nothing is reset.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not the shadowing one. This leaves
                    ' useDefaultCredentialsSetExplicitly False, so the reset is not mistaken for a
                    ' caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check has to compare
                ' the old base Url with the incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller is remembered as
        ''' deliberate.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Once set here, the flag stays True for the object's lifetime. After that, the
                ' Url setter never overrides the caller's credential choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the private completion callback after an asynchronous HelloWorld call ends.
        ''' InvokeAsync posts completion through the synchronization context captured when the call
        ''' started, so on a WinForms UI thread the handler runs on that thread. Each of the other
        ''' Completed events below is raised the same way for its own operation.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event GetSerialTableCompleted As GetSerialTableCompletedEventHandler
        
        Public Event UpdateVerificationDataCompleted As UpdateVerificationDataCompletedEventHandler
        
        Public Event GetClientTableForLicenseCompleted As GetClientTableForLicenseCompletedEventHandler
        
        Public Event GetProjectTableForSerialCompleted As GetProjectTableForSerialCompletedEventHandler
        
        Public Event GetProjectAllInfoTableCompleted As GetProjectAllInfoTableCompletedEventHandler
        
        Public Event GetProjectDatabaseUsesCompleted As GetProjectDatabaseUsesCompletedEventHandler
        
        Public Event DeleteProjectCompleted As DeleteProjectCompletedEventHandler
        
        Public Event CreateProjectCompleted As CreateProjectCompletedEventHandler
        
        Public Event RegisterCFDICompleted As RegisterCFDICompletedEventHandler
        
        Public Event ExisteCFDICompleted As ExisteCFDICompletedEventHandler
        
        Public Event TieneFoliosActivosCompleted As TieneFoliosActivosCompletedEventHandler
        
        Public Event PuedeTibrarCFDICompleted As PuedeTibrarCFDICompletedEventHandler
        
        Public Event RecuperaCFDICompleted As RecuperaCFDICompletedEventHandler
        
        Public Event ObtenCategoriasDeBibliotecasCompleted As ObtenCategoriasDeBibliotecasCompletedEventHandler
        
        Public Event ObtenLicenciasBibliotecasCompleted As ObtenLicenciasBibliotecasCompletedEventHandler
        
        Public Event ObtenProyectosBibliotecasCompleted As ObtenProyectosBibliotecasCompletedEventHandler
        
        ''' <summary>
        ''' Maps the method to the SOAP action of the same name. Literal use with Wrapped parameters
        ''' makes the request body one element named after the operation, with one child element per
        ''' parameter named after the VB parameter. Renaming a parameter in these methods therefore
        ''' changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty array, meaning the operation takes no arguments.
            ' Invoke blocks until the HTTP response arrives and throws a SoapException if the
            ' server returns a fault.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Invoke returns the response values in order, and index 0 holds the operation's
            ' return value. A missing or nil result gives Nothing here.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call without a state object, so handlers of HelloWorldCompleted see UserState
        ''' as Nothing and cannot tell concurrent calls apart.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState identifies this call in the completion event and in CancelAsync. While calls
        ''' are pending, a non-null userState should differ between them, because the base class
        ''' tracks pending calls by that object.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Creates the callback only once, so repeated async calls do not allocate a new
            ' delegate each time.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns at once. The response is handled later by OnHelloWorldOperationCompleted
            ' through the stored callback.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion data as Object and repackages it for subscribers of
        ''' HelloWorldCompleted.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden field VB creates for the event. If no handler
            ' is attached, the result is dropped without building event arguments.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array, any Error, the Cancelled flag and the caller's
                ' UserState on to the typed event arguments. A failed call still raises the event,
                ' carrying the exception in Error rather than throwing it here.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up serial data by a string key and returns it as a DataTable that XML
        ''' serialization rebuilds from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSerialTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSerialTable(ByVal SerialKey As String) As System.Data.DataTable
            ' The single argument travels as element SerialKey. A Nothing key is sent as a nil or
            ' missing element, and how the server handles it is not decided here.
            Dim results() As Object = Me.Invoke("GetSerialTable", New Object() {SerialKey})
            ' Yields Nothing when the server sends no table, so callers must check for Nothing
            ' before reading rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetSerialTableAsync(ByVal SerialKey As String)
            Me.GetSerialTableAsync(SerialKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback and InvokeAsync pattern as HelloWorldAsync, with the serial key as
        ''' the only argument.
        ''' </summary>
        Public Overloads Sub GetSerialTableAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetSerialTableOperationCompleted Is Nothing) Then
                Me.GetSerialTableOperationCompleted = AddressOf Me.OnGetSerialTableOperationCompleted
            End If
            Me.InvokeAsync("GetSerialTable", New Object() {SerialKey}, Me.GetSerialTableOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSerialTableOperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when no handler is attached to
            ' GetSerialTableCompleted.
            If (Not (Me.GetSerialTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSerialTableCompleted(Me, New GetSerialTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an integer license id and receives a Boolean outcome from the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateVerificationData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateVerificationData(ByVal LicenseId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("UpdateVerificationData", New Object() {LicenseId})
            ' CType of a Nothing result to Boolean gives False, so an empty response reads the
            ' same as a negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateVerificationDataAsync(ByVal LicenseId As Integer)
            Me.UpdateVerificationDataAsync(LicenseId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The integer id is boxed into the argument array, and userState again tags the call for
        ''' the event and for CancelAsync.
        ''' </summary>
        Public Overloads Sub UpdateVerificationDataAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.UpdateVerificationDataOperationCompleted Is Nothing) Then
                Me.UpdateVerificationDataOperationCompleted = AddressOf Me.OnUpdateVerificationDataOperationCompleted
            End If
            Me.InvokeAsync("UpdateVerificationData", New Object() {LicenseId}, Me.UpdateVerificationDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateVerificationDataOperationCompleted(ByVal arg As Object)
            ' Raises UpdateVerificationDataCompleted only when a handler is attached.
            If (Not (Me.UpdateVerificationDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateVerificationDataCompleted(Me, New UpdateVerificationDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches a DataTable for an integer license id, using the same shape as GetSerialTable
        ''' but keyed by number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetClientTableForLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientTableForLicense(ByVal LicenseId As Integer) As System.Data.DataTable
            ' Unlike GetSerialTable, the argument here is an Integer, so the request element
            ' carries a number rather than text.
            Dim results() As Object = Me.Invoke("GetClientTableForLicense", New Object() {LicenseId})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetClientTableForLicenseAsync(ByVal LicenseId As Integer)
            Me.GetClientTableForLicenseAsync(LicenseId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Registers the completion callback on first use, then starts the non-blocking call.
        ''' </summary>
        Public Overloads Sub GetClientTableForLicenseAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.GetClientTableForLicenseOperationCompleted Is Nothing) Then
                Me.GetClientTableForLicenseOperationCompleted = AddressOf Me.OnGetClientTableForLicenseOperationCompleted
            End If
            Me.InvokeAsync("GetClientTableForLicense", New Object() {LicenseId}, Me.GetClientTableForLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientTableForLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetClientTableForLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientTableForLicenseCompleted(Me, New GetClientTableForLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches a DataTable for a serial key. The request shape matches GetSerialTable apart
        ''' from the SOAP action and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectTableForSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectTableForSerial(ByVal SerialKey As String) As System.Data.DataTable
            ' The operation name string must match the method name and the attribute's action.
            ' Invoke uses it to find this method's SOAP metadata.
            Dim results() As Object = Me.Invoke("GetProjectTableForSerial", New Object() {SerialKey})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetProjectTableForSerialAsync(ByVal SerialKey As String)
            Me.GetProjectTableForSerialAsync(SerialKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form. The result reaches GetProjectTableForSerialCompleted rather than
        ''' being returned.
        ''' </summary>
        Public Overloads Sub GetProjectTableForSerialAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetProjectTableForSerialOperationCompleted Is Nothing) Then
                Me.GetProjectTableForSerialOperationCompleted = AddressOf Me.OnGetProjectTableForSerialOperationCompleted
            End If
            Me.InvokeAsync("GetProjectTableForSerial", New Object() {SerialKey}, Me.GetProjectTableForSerialOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectTableForSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectTableForSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectTableForSerialCompleted(Me, New GetProjectTableForSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches a DataTable for an integer project id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectAllInfoTable", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectAllInfoTable(ByVal ProjectId As Integer) As System.Data.DataTable
            ' An empty table and a Nothing result are different outcomes, and callers should
            ' handle both.
            Dim results() As Object = Me.Invoke("GetProjectAllInfoTable", New Object() {ProjectId})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetProjectAllInfoTableAsync(ByVal ProjectId As Integer)
            Me.GetProjectAllInfoTableAsync(ProjectId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetProjectAllInfoTable without blocking. Completion is reported through
        ''' GetProjectAllInfoTableCompleted.
        ''' </summary>
        Public Overloads Sub GetProjectAllInfoTableAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectAllInfoTableOperationCompleted Is Nothing) Then
                Me.GetProjectAllInfoTableOperationCompleted = AddressOf Me.OnGetProjectAllInfoTableOperationCompleted
            End If
            Me.InvokeAsync("GetProjectAllInfoTable", New Object() {ProjectId}, Me.GetProjectAllInfoTableOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectAllInfoTableOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectAllInfoTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectAllInfoTableCompleted(Me, New GetProjectAllInfoTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer for a project id. The meaning of the number is decided by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectDatabaseUses", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectDatabaseUses(ByVal ProjectId As Integer) As Integer
            Dim results() As Object = Me.Invoke("GetProjectDatabaseUses", New Object() {ProjectId})
            ' CType of a Nothing result to Integer gives 0, so a missing value cannot be told
            ' apart from a real zero.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetProjectDatabaseUsesAsync(ByVal ProjectId As Integer)
            Me.GetProjectDatabaseUsesAsync(ProjectId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The id is boxed into the argument array, and the callback is created once and reused.
        ''' </summary>
        Public Overloads Sub GetProjectDatabaseUsesAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectDatabaseUsesOperationCompleted Is Nothing) Then
                Me.GetProjectDatabaseUsesOperationCompleted = AddressOf Me.OnGetProjectDatabaseUsesOperationCompleted
            End If
            Me.InvokeAsync("GetProjectDatabaseUses", New Object() {ProjectId}, Me.GetProjectDatabaseUsesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectDatabaseUsesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectDatabaseUsesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectDatabaseUsesCompleted(Me, New GetProjectDatabaseUsesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Asks the server to act on a project id and returns its Boolean answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("DeleteProject", New Object() {ProjectId})
            ' A missing result converts to False, the same value as a refusal.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer)
            Me.DeleteProjectAsync(ProjectId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form. Cancelling it through CancelAsync stops only the local wait, and the
        ''' server may already have processed the request.
        ''' </summary>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.DeleteProjectOperationCompleted Is Nothing) Then
                Me.DeleteProjectOperationCompleted = AddressOf Me.OnDeleteProjectOperationCompleted
            End If
            Me.InvokeAsync("DeleteProject", New Object() {ProjectId}, Me.DeleteProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProjectCompleted(Me, New DeleteProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends nine strings and returns an Integer. Because the body is wrapped, each parameter
        ''' name becomes an element name the server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateProject(ByVal SerialKey As String, ByVal ProjectName As String, ByVal ProjectCode As String, ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal EbookDatabase As String, ByVal PasswordDatabase As String, ByVal WelraviaDatabase As String) As Integer
            ' The array order must follow the method's parameter order. The base class pairs
            ' values with parameters by position, so swapping two entries sends the wrong value
            ' under each name. The Password and PasswordDatabase values go in the SOAP body as
            ' given, so their exposure depends on the endpoint's transport.
            Dim results() As Object = Me.Invoke("CreateProject", New Object() {SerialKey, ProjectName, ProjectCode, Server, UserName, Password, EbookDatabase, PasswordDatabase, WelraviaDatabase})
            ' A missing result converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateProjectAsync(ByVal SerialKey As String, ByVal ProjectName As String, ByVal ProjectCode As String, ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal EbookDatabase As String, ByVal PasswordDatabase As String, ByVal WelraviaDatabase As String)
            ' Delegates to the full overload with userState Nothing, keeping the nine arguments in
            ' the same order.
            Me.CreateProjectAsync(SerialKey, ProjectName, ProjectCode, Server, UserName, Password, EbookDatabase, PasswordDatabase, WelraviaDatabase, Nothing)
        End Sub
        
        Public Overloads Sub CreateProjectAsync(ByVal SerialKey As String, ByVal ProjectName As String, ByVal ProjectCode As String, ByVal Server As String, ByVal UserName As String, ByVal Password As String, ByVal EbookDatabase As String, ByVal PasswordDatabase As String, ByVal WelraviaDatabase As String, ByVal userState As Object)
            If (Me.CreateProjectOperationCompleted Is Nothing) Then
                Me.CreateProjectOperationCompleted = AddressOf Me.OnCreateProjectOperationCompleted
            End If
            ' Repeats the same ordered nine-element array as the blocking call. Any change to the
            ' parameter list has to be made in both places.
            Me.InvokeAsync("CreateProject", New Object() {SerialKey, ProjectName, ProjectCode, Server, UserName, Password, EbookDatabase, PasswordDatabase, WelraviaDatabase}, Me.CreateProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateProjectCompleted(Me, New CreateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one CLS_CFDIInfo object, which XmlSerializer turns into nested elements. Only
        ''' members that serializer can write reach the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterCFDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterCFDI(ByVal CFDIInfo As CLS_CFDIInfo) As Boolean
            Dim results() As Object = Me.Invoke("RegisterCFDI", New Object() {CFDIInfo})
            ' A Nothing result converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RegisterCFDIAsync(ByVal CFDIInfo As CLS_CFDIInfo)
            Me.RegisterCFDIAsync(CFDIInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues RegisterCFDI with the caller's state object. The outcome arrives through
        ''' RegisterCFDICompleted.
        ''' </summary>
        Public Overloads Sub RegisterCFDIAsync(ByVal CFDIInfo As CLS_CFDIInfo, ByVal userState As Object)
            If (Me.RegisterCFDIOperationCompleted Is Nothing) Then
                Me.RegisterCFDIOperationCompleted = AddressOf Me.OnRegisterCFDIOperationCompleted
            End If
            Me.InvokeAsync("RegisterCFDI", New Object() {CFDIInfo}, Me.RegisterCFDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterCFDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterCFDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterCFDICompleted(Me, New RegisterCFDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an RFC string, a series string and a Long folio, and returns a Boolean. The folio
        ''' goes on the wire as a 64-bit integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExisteCFDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExisteCFDI(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long) As Boolean
            ' The three values must stay in this order: EmisorRfc, Serie, Folio.
            Dim results() As Object = Me.Invoke("ExisteCFDI", New Object() {EmisorRfc, Serie, Folio})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ExisteCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long)
            Me.ExisteCFDIAsync(EmisorRfc, Serie, Folio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form, using the same three arguments and their order.
        ''' </summary>
        Public Overloads Sub ExisteCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long, ByVal userState As Object)
            If (Me.ExisteCFDIOperationCompleted Is Nothing) Then
                Me.ExisteCFDIOperationCompleted = AddressOf Me.OnExisteCFDIOperationCompleted
            End If
            Me.InvokeAsync("ExisteCFDI", New Object() {EmisorRfc, Serie, Folio}, Me.ExisteCFDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnExisteCFDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.ExisteCFDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExisteCFDICompleted(Me, New ExisteCFDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same three-argument request as ExisteCFDI, sent under a different operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TieneFoliosActivos", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TieneFoliosActivos(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long) As Boolean
            ' Only the operation name separates this call from ExisteCFDI. Copying code between
            ' the two needs care with that string.
            Dim results() As Object = Me.Invoke("TieneFoliosActivos", New Object() {EmisorRfc, Serie, Folio})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub TieneFoliosActivosAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long)
            Me.TieneFoliosActivosAsync(EmisorRfc, Serie, Folio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds OnTieneFoliosActivosOperationCompleted, then starts the call.
        ''' </summary>
        Public Overloads Sub TieneFoliosActivosAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long, ByVal userState As Object)
            If (Me.TieneFoliosActivosOperationCompleted Is Nothing) Then
                Me.TieneFoliosActivosOperationCompleted = AddressOf Me.OnTieneFoliosActivosOperationCompleted
            End If
            Me.InvokeAsync("TieneFoliosActivos", New Object() {EmisorRfc, Serie, Folio}, Me.TieneFoliosActivosOperationCompleted, userState)
        End Sub
        
        Private Sub OnTieneFoliosActivosOperationCompleted(ByVal arg As Object)
            If (Not (Me.TieneFoliosActivosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TieneFoliosActivosCompleted(Me, New TieneFoliosActivosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same inputs as ExisteCFDI but returns a String, which can carry more detail than a
        ''' Boolean. Its content is defined by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PuedeTibrarCFDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PuedeTibrarCFDI(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long) As String
            Dim results() As Object = Me.Invoke("PuedeTibrarCFDI", New Object() {EmisorRfc, Serie, Folio})
            ' A missing result gives Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PuedeTibrarCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long)
            Me.PuedeTibrarCFDIAsync(EmisorRfc, Serie, Folio, Nothing)
        End Sub
        
        ''' <summary>
        ''' The string result reaches handlers only through PuedeTibrarCFDICompleted.
        ''' </summary>
        Public Overloads Sub PuedeTibrarCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long, ByVal userState As Object)
            If (Me.PuedeTibrarCFDIOperationCompleted Is Nothing) Then
                Me.PuedeTibrarCFDIOperationCompleted = AddressOf Me.OnPuedeTibrarCFDIOperationCompleted
            End If
            Me.InvokeAsync("PuedeTibrarCFDI", New Object() {EmisorRfc, Serie, Folio}, Me.PuedeTibrarCFDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnPuedeTibrarCFDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.PuedeTibrarCFDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PuedeTibrarCFDICompleted(Me, New PuedeTibrarCFDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a String for an RFC, series and folio, and Nothing when the response holds no
        ''' value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecuperaCFDI", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecuperaCFDI(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long) As String
            ' The argument array mirrors the three parameters in order.
            Dim results() As Object = Me.Invoke("RecuperaCFDI", New Object() {EmisorRfc, Serie, Folio})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RecuperaCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long)
            Me.RecuperaCFDIAsync(EmisorRfc, Serie, Folio, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of RecuperaCFDI, tagged with the caller's userState.
        ''' </summary>
        Public Overloads Sub RecuperaCFDIAsync(ByVal EmisorRfc As String, ByVal Serie As String, ByVal Folio As Long, ByVal userState As Object)
            If (Me.RecuperaCFDIOperationCompleted Is Nothing) Then
                Me.RecuperaCFDIOperationCompleted = AddressOf Me.OnRecuperaCFDIOperationCompleted
            End If
            Me.InvokeAsync("RecuperaCFDI", New Object() {EmisorRfc, Serie, Folio}, Me.RecuperaCFDIOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecuperaCFDIOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecuperaCFDICompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecuperaCFDICompleted(Me, New RecuperaCFDICompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns an array of CLS_LibraryInfo rebuilt from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ObtenCategoriasDeBibliotecas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ObtenCategoriasDeBibliotecas() As CLS_LibraryInfo()
            Dim results() As Object = Me.Invoke("ObtenCategoriasDeBibliotecas", New Object(-1) {})
            ' The result may be Nothing or an empty array, and callers should guard both before
            ' iterating.
            Return CType(results(0),CLS_LibraryInfo())
        End Function
        
        Public Overloads Sub ObtenCategoriasDeBibliotecasAsync()
            Me.ObtenCategoriasDeBibliotecasAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' No operation arguments, so an empty array is passed along with the callback and state.
        ''' </summary>
        Public Overloads Sub ObtenCategoriasDeBibliotecasAsync(ByVal userState As Object)
            If (Me.ObtenCategoriasDeBibliotecasOperationCompleted Is Nothing) Then
                Me.ObtenCategoriasDeBibliotecasOperationCompleted = AddressOf Me.OnObtenCategoriasDeBibliotecasOperationCompleted
            End If
            Me.InvokeAsync("ObtenCategoriasDeBibliotecas", New Object(-1) {}, Me.ObtenCategoriasDeBibliotecasOperationCompleted, userState)
        End Sub
        
        Private Sub OnObtenCategoriasDeBibliotecasOperationCompleted(ByVal arg As Object)
            If (Not (Me.ObtenCategoriasDeBibliotecasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ObtenCategoriasDeBibliotecasCompleted(Me, New ObtenCategoriasDeBibliotecasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends CategoryId then LicenseId and returns a CLS_LibraryInfo array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ObtenLicenciasBibliotecas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ObtenLicenciasBibliotecas(ByVal CategoryId As Integer, ByVal LicenseId As Integer) As CLS_LibraryInfo()
            ' Both values are Integers, so swapping them would still compile but query the wrong
            ' ids. Keep the array order matched to the parameters.
            Dim results() As Object = Me.Invoke("ObtenLicenciasBibliotecas", New Object() {CategoryId, LicenseId})
            Return CType(results(0),CLS_LibraryInfo())
        End Function
        
        Public Overloads Sub ObtenLicenciasBibliotecasAsync(ByVal CategoryId As Integer, ByVal LicenseId As Integer)
            Me.ObtenLicenciasBibliotecasAsync(CategoryId, LicenseId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form with the same two ids in the same order.
        ''' </summary>
        Public Overloads Sub ObtenLicenciasBibliotecasAsync(ByVal CategoryId As Integer, ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.ObtenLicenciasBibliotecasOperationCompleted Is Nothing) Then
                Me.ObtenLicenciasBibliotecasOperationCompleted = AddressOf Me.OnObtenLicenciasBibliotecasOperationCompleted
            End If
            Me.InvokeAsync("ObtenLicenciasBibliotecas", New Object() {CategoryId, LicenseId}, Me.ObtenLicenciasBibliotecasOperationCompleted, userState)
        End Sub
        
        Private Sub OnObtenLicenciasBibliotecasOperationCompleted(ByVal arg As Object)
            If (Not (Me.ObtenLicenciasBibliotecasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ObtenLicenciasBibliotecasCompleted(Me, New ObtenLicenciasBibliotecasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two-id request shape as ObtenLicenciasBibliotecas, but it returns CLS_ProjectInfo
        ''' items.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ObtenProyectosBibliotecas", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ObtenProyectosBibliotecas(ByVal CategoryId As Integer, ByVal LicenseId As Integer) As CLS_ProjectInfo()
            Dim results() As Object = Me.Invoke("ObtenProyectosBibliotecas", New Object() {CategoryId, LicenseId})
            ' The cast has to name CLS_ProjectInfo(), not CLS_LibraryInfo(), to match this
            ' operation's declared return type.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        Public Overloads Sub ObtenProyectosBibliotecasAsync(ByVal CategoryId As Integer, ByVal LicenseId As Integer)
            Me.ObtenProyectosBibliotecasAsync(CategoryId, LicenseId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the last completion callback on first use and starts the call.
        ''' </summary>
        Public Overloads Sub ObtenProyectosBibliotecasAsync(ByVal CategoryId As Integer, ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.ObtenProyectosBibliotecasOperationCompleted Is Nothing) Then
                Me.ObtenProyectosBibliotecasOperationCompleted = AddressOf Me.OnObtenProyectosBibliotecasOperationCompleted
            End If
            Me.InvokeAsync("ObtenProyectosBibliotecas", New Object() {CategoryId, LicenseId}, Me.ObtenProyectosBibliotecasOperationCompleted, userState)
        End Sub
        
        Private Sub OnObtenProyectosBibliotecasOperationCompleted(ByVal arg As Object)
            ' Skips work when nothing is attached to ObtenProyectosBibliotecasCompleted.
            If (Not (Me.ObtenProyectosBibliotecasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ObtenProyectosBibliotecasCompleted(Me, New ObtenProyectosBibliotecasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base CancelAsync. The pending call started with the same userState ends
        ''' with Cancelled set on its completion event, not with a result.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address points at localhost on a port of 1024 or above. The
        ''' constructor and the Url setter use this to switch default credentials on or off
        ''' automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty addresses count as not local, so they never trigger the credential
            ' change.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw a
            ' UriFormatException. That exception then surfaces from the constructor or the Url
            ' setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. Example: localhost:8080 returns True. localhost:80
            ' returns False because 80 is below 1024. A host named anything else, including a
            ' loopback IP address, returns False because only the host name localhost is compared,
            ' ignoring case.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any address that fails either test lands here.
            Return false
        End Function
    End Class
    
End Namespace
