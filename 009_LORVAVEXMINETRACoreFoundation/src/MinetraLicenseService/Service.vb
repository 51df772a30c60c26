' Client-side proxy for a remote SOAP web service over HTTP. It covers licenses, projects,
' satellite registration, blacklists, RFC lookups, versions and folios. Each remote operation has
' three entry points. A blocking function calls Invoke and casts the first result. A pair of Async
' subs call InvokeAsync with a cached SendOrPostCallback, and a private handler turns the outcome
' into typed event args and raises the matching Completed event. Every operation sends the object
' held in AuthSoapHdValue as a SOAP header, so callers set that property before calling. The
' endpoint comes from application settings at construction. The shadowed Url and
' UseDefaultCredentials properties share a private flag that keeps Windows default credentials on
' only for a localhost endpoint on a high port, unless the caller takes charge of that setting.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace MinetraLicenseService
    
    ''' <summary>
    ''' The binding attribute supplies the binding name and the namespace from which each
    ''' operation's SOAPAction and wrapper elements are formed. DebuggerStepThrough makes the
    ''' debugger step over these members, so breakpoints belong in calling code. The header object,
    ''' the cached callbacks and the credentials flag are per-instance state, so threads that share
    ''' one instance also share one header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the authentication header. Every operation's SoapHeader attribute
        ''' names the AuthSoapHdValue property, so the object held here when a call is made goes
        ''' into that call's request. Replacing it changes the header for all later calls on this
        ''' instance.
        ''' </summary>
        Private authSoapHdValueField As AuthSoapHd
        
        ''' <summary>
        ''' Cached completion callback for HelloWorld, created on the first async call and reused
        ''' afterwards. Each OperationCompleted field below plays the same role for one remote
        ''' operation. Adding an operation therefore needs a field, an event, a sync function, two
        ''' async overloads and a handler, all kept in step.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLicenseOwnerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateProjectVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CanCreateNewProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyLicenseExpirationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSecurityInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecoverSecurityCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for the connection-info operation, which returns a CLS_SQLConnectionInfo
        ''' to the caller through the Completed event.
        ''' </summary>
        Private GetMinetraConnectionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatabaseUseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadBlacklistOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LoadBlacklistIndividualOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExistsRFCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ListasRFCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateDemoLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The satellite callbacks from here to RegisterSatelliteSerialKey each serve a separate
        ''' operation. A handler attached to one satellite event never sees the results of the
        ''' others.
        ''' </summary>
        Private GetSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnregisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SatelliteSerialIsValidForRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTrainingSatellitesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateTrainingProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetObtenerVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersionByLicenseAndProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetObtenerUrlDescargaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetFoliosLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFoliosDescargadosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Last of the per-operation callbacks; it is not shared with any other operation.
        ''' </summary>
        Private SaveInfoCambioCFDI33OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller, or the constructor for a non-local endpoint, owns the
        ''' UseDefaultCredentials choice. While it is False, the Url setter may switch default
        ''' credentials off when the endpoint moves from a local address to any other.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy against the endpoint stored in settings. It decides whether default
        ''' credentials start on, and whether the Url setter may later undo that choice.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its setter, which checks the
            ' previous base URL before storing this one. An endpoint that New Uri cannot parse
            ' only fails here if that credential check reaches it.
            Me.Url = My.MySettings.Default.PrivoRia_MinetraLicenseService_Service
            ' A localhost endpoint on port 1024 or above starts with default credentials on. For
            ' example, a settings value for host localhost with port 8080 takes this branch. Host
            ' localhost on port 80, or any other host, goes to the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Setting through the shadowed property also sets the flag to True. That is why
                ' the next line must come after it: it puts the flag back to False, so a later
                ' move to a remote URL can still turn these automatic credentials off.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the current credential setting counts as deliberate, so
                ' later Url changes on this instance will not touch it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header object sent with every operation through the SoapHeader attributes; set it before
        ''' calling an operation. Because it is one field per instance, concurrent callers that need
        ''' different headers need separate proxy instances.
        ''' </summary>
        Public Property AuthSoapHdValue() As AuthSoapHd
            Get
                Return Me.authSoapHdValueField
            End Get
            Set
                Me.authSoapHdValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base Url so that moving the proxy away from a local endpoint can also drop
        ''' default credentials that the constructor turned on automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old URL was local, nobody set
                ' UseDefaultCredentials explicitly, and the new URL is not local. Example: built
                ' for localhost port 8080 (credentials on, flag False), then pointed at a remote
                ' host, credentials go off. Pointed at localhost port 9090 instead, they stay on.
                ' AndAlso short-circuits, so the new value is parsed only when the first two
                ' conditions hold. A malformed value then throws before the URL changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the credential rule has run against the old
                ' one. Reversing these steps would make the check compare the new URL with itself.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment, even of the current value, marks the
        ''' choice as explicit. From then on the Url setter leaves credentials as they are.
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
        ''' Raised from OnHelloWorldOperationCompleted when HelloWorldAsync finishes, fails or is
        ''' cancelled. The args carry the error, the cancellation flag and the user state along with
        ''' the results. Each Completed event below keeps the same contract for its own operation.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event GetLicenseOwnerCompleted As GetLicenseOwnerCompletedEventHandler
        
        Public Event CreateProjectCompleted As CreateProjectCompletedEventHandler
        
        Public Event UpdateProjectVersionCompleted As UpdateProjectVersionCompletedEventHandler
        
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        Public Event GetLicenseCompleted As GetLicenseCompletedEventHandler
        
        Public Event CanCreateNewProjectCompleted As CanCreateNewProjectCompletedEventHandler
        
        Public Event VerifyLicenseExpirationCompleted As VerifyLicenseExpirationCompletedEventHandler
        
        Public Event SaveSecurityInfoCompleted As SaveSecurityInfoCompletedEventHandler
        
        Public Event RecoverSecurityCodeCompleted As RecoverSecurityCodeCompletedEventHandler
        
        ''' <summary>
        ''' Fires after GetMinetraConnectionInfoAsync completes. If no handler is attached when the
        ''' reply arrives, the connection info is discarded.
        ''' </summary>
        Public Event GetMinetraConnectionInfoCompleted As GetMinetraConnectionInfoCompletedEventHandler
        
        Public Event GetDatabaseUseCompleted As GetDatabaseUseCompletedEventHandler
        
        Public Event DeleteProjectCompleted As DeleteProjectCompletedEventHandler
        
        Public Event GetProjectCompleted As GetProjectCompletedEventHandler
        
        Public Event GetProjectByCodeCompleted As GetProjectByCodeCompletedEventHandler
        
        Public Event LoadBlacklistCompleted As LoadBlacklistCompletedEventHandler
        
        Public Event LoadBlacklistIndividualCompleted As LoadBlacklistIndividualCompletedEventHandler
        
        Public Event ExistsRFCCompleted As ExistsRFCCompletedEventHandler
        
        ''' <summary>
        ''' Carries the outcome of ListasRFCAsync. Its result is a string array rather than the
        ''' Integer returned by ExistsRFC.
        ''' </summary>
        Public Event ListasRFCCompleted As ListasRFCCompletedEventHandler
        
        Public Event CreateDemoLicenseCompleted As CreateDemoLicenseCompletedEventHandler
        
        Public Event GetSatelliteSerialKeyCompleted As GetSatelliteSerialKeyCompletedEventHandler
        
        Public Event RegisterSatelliteCompleted As RegisterSatelliteCompletedEventHandler
        
        Public Event UnregisterSatelliteCompleted As UnregisterSatelliteCompletedEventHandler
        
        Public Event SatelliteSerialIsValidForRegisterCompleted As SatelliteSerialIsValidForRegisterCompletedEventHandler
        
        Public Event RegisterSatelliteSerialKeyCompleted As RegisterSatelliteSerialKeyCompletedEventHandler
        
        Public Event GetProjectSerialKeyCompleted As GetProjectSerialKeyCompletedEventHandler
        
        Public Event GetTrainingSatellitesCompleted As GetTrainingSatellitesCompletedEventHandler
        
        Public Event CreateTrainingProjectCompleted As CreateTrainingProjectCompletedEventHandler
        
        Public Event GetObtenerVersionCompleted As GetObtenerVersionCompletedEventHandler
        
        Public Event GetVersionByLicenseAndProjectCompleted As GetVersionByLicenseAndProjectCompletedEventHandler
        
        Public Event GetObtenerUrlDescargaCompleted As GetObtenerUrlDescargaCompletedEventHandler
        
        Public Event GetFoliosLicenseCompleted As GetFoliosLicenseCompletedEventHandler
        
        Public Event SetFoliosLicenseCompleted As SetFoliosLicenseCompletedEventHandler
        
        Public Event GetFoliosDescargadosCompleted As GetFoliosDescargadosCompletedEventHandler
        
        ''' <summary>
        ''' Last Completed event. Like the others, it is raised only from its private handler and
        ''' only while it has at least one subscriber.
        ''' </summary>
        Public Event SaveInfoCambioCFDI33Completed As SaveInfoCambioCFDI33CompletedEventHandler
        
        ''' <summary>
        ''' The SoapHeader attribute names the property whose value goes into the request header.
        ''' With the document/literal wrapped settings, the request is a single element named after
        ''' the operation, holding the parameters in declaration order. Every operation below
        ''' carries the same pair of attributes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length argument array, matching an operation with no
            ' parameters. Invoke blocks until the reply arrives; server faults surface as
            ' SoapException and transport failures as WebException, not as a return value.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' results(0) holds the deserialized return value. If the reply carries none, CType
            ' passes Nothing through as a Nothing string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state, so the completion cannot be told apart from other
        ''' HelloWorld calls started the same way.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back in the completion args and is the key CancelAsync uses to find
        ''' this call.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is created once and reused on later calls, so every async HelloWorld
            ' call on this instance completes through the same handler.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call ends, the callback is posted through the
            ' synchronization context captured at the start, which in a forms application is the
            ' thread that started the call.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for HelloWorldAsync. It is reached only through the cached delegate
        ''' above.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing field VB creates for the event. When
            ' nothing is subscribed it is Nothing, and the outcome, including any error, is
            ' dropped without notice.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast assumes the argument comes from InvokeAsync; calling this handler with
                ' any other object would throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args, so
                ' subscribers get a typed result together with the state passed to
                ' HelloWorldAsync.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and element names must match the server's GetLicenseOwner method exactly.
        ''' Renaming the VB function alone is harmless, but changing the string in Invoke breaks the
        ''' call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicenseOwner", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseOwner(ByVal LicenseId As Integer) As CLS_ClientInfo
            ' LicenseId is boxed into a one-element argument array; its position has to match the
            ' web method's parameter order.
            Dim results() As Object = Me.Invoke("GetLicenseOwner", New Object() {LicenseId})
            ' The XmlSerializer builds a CLS_ClientInfo from the reply, and only its publicly
            ' serializable members are filled. A reply with no value gives Nothing.
            Return CType(results(0),CLS_ClientInfo)
        End Function
        
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer)
            Me.GetLicenseOwnerAsync(LicenseId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array is built now, so LicenseId is fixed at the moment the async call
        ''' starts.
        ''' </summary>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.GetLicenseOwnerOperationCompleted Is Nothing) Then
                Me.GetLicenseOwnerOperationCompleted = AddressOf Me.OnGetLicenseOwnerOperationCompleted
            End If
            Me.InvokeAsync("GetLicenseOwner", New Object() {LicenseId}, Me.GetLicenseOwnerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for GetLicenseOwnerAsync. The typed args expose the same Results array that the
        ''' sync version reads element 0 of.
        ''' </summary>
        Private Sub OnGetLicenseOwnerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLicenseOwnerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseOwnerCompleted(Me, New GetLicenseOwnerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' The whole CLS_ProjectInfo is serialized as XML, so only its public serializable
            ' fields and properties reach the server. A Nothing ProjectInfo is sent as an empty
            ' parameter.
            Dim results() As Object = Me.Invoke("CreateProject", New Object() {ProjectInfo})
            ' CType to Integer turns Nothing into 0, so a reply without a value reads the same as
            ' an explicit 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            Me.CreateProjectAsync(ProjectInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several CreateProject calls may be pending at once. They share the cached callback, and
        ''' the event fires once per call, each with its own userState.
        ''' </summary>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.CreateProjectOperationCompleted Is Nothing) Then
                Me.CreateProjectOperationCompleted = AddressOf Me.OnCreateProjectOperationCompleted
            End If
            Me.InvokeAsync("CreateProject", New Object() {ProjectInfo}, Me.CreateProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateProjectCompleted(Me, New CreateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProjectVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
            ' ProjectId then ProductVersion, in the web method's order. Swapping them would put a
            ' string where the server expects an integer.
            Dim results() As Object = Me.Invoke("UpdateProjectVersion", New Object() {ProjectId, ProductVersion})
            ' CType to Boolean turns Nothing into False, so a reply with no value reads as a
            ' failed update.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String)
            Me.UpdateProjectVersionAsync(ProjectId, ProductVersion, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern as CreateProjectAsync, with both arguments captured in the
        ''' array when the call starts.
        ''' </summary>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String, ByVal userState As Object)
            If (Me.UpdateProjectVersionOperationCompleted Is Nothing) Then
                Me.UpdateProjectVersionOperationCompleted = AddressOf Me.OnUpdateProjectVersionOperationCompleted
            End If
            Me.InvokeAsync("UpdateProjectVersion", New Object() {ProjectId, ProductVersion}, Me.UpdateProjectVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateProjectVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateProjectVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateProjectVersionCompleted(Me, New UpdateProjectVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal SerialKey As String) As CLS_ProjectInfo()
            ' SerialKey is passed as a string. Nothing is sent as an absent or nil value rather
            ' than as text.
            Dim results() As Object = Me.Invoke("GetProjects", New Object() {SerialKey})
            ' CType on an array type passes Nothing through, so callers get Nothing, not an empty
            ' array, when the reply has no array. Check for Nothing before looping.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String)
            Me.GetProjectsAsync(SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            Me.InvokeAsync("GetProjects", New Object() {SerialKey}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for GetProjectsAsync. The array in the typed args is the same deserialized array
        ''' the sync call would return.
        ''' </summary>
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
            ' Same serial-key argument as GetProjects, but the reply is a single CLS_LicenseInfo.
            Dim results() As Object = Me.Invoke("GetLicense", New Object() {SerialKey})
            ' A reply without a license value gives Nothing here, which callers must handle before
            ' reading members.
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String)
            Me.GetLicenseAsync(SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetLicenseOperationCompleted Is Nothing) Then
                Me.GetLicenseOperationCompleted = AddressOf Me.OnGetLicenseOperationCompleted
            End If
            Me.InvokeAsync("GetLicense", New Object() {SerialKey}, Me.GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseCompleted(Me, New GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CanCreateNewProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
            ' Asks the server for a yes or no answer based only on the serial key. Nothing else
            ' about the project is sent.
            Dim results() As Object = Me.Invoke("CanCreateNewProject", New Object() {SerialKey})
            ' Nothing converts to False, so an empty reply reads as "cannot create".
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String)
            Me.CanCreateNewProjectAsync(SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CanCreateNewProjectOperationCompleted Is Nothing) Then
                Me.CanCreateNewProjectOperationCompleted = AddressOf Me.OnCanCreateNewProjectOperationCompleted
            End If
            Me.InvokeAsync("CanCreateNewProject", New Object() {SerialKey}, Me.CanCreateNewProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCanCreateNewProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CanCreateNewProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CanCreateNewProjectCompleted(Me, New CanCreateNewProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerifyLicenseExpiration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyLicenseExpiration(ByVal SerialKey As String) As String
            ' The result is text, not a Boolean. Whatever the string means is decided by the
            ' server, and the proxy passes it through unchanged.
            Dim results() As Object = Me.Invoke("VerifyLicenseExpiration", New Object() {SerialKey})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String)
            Me.VerifyLicenseExpirationAsync(SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.VerifyLicenseExpirationOperationCompleted Is Nothing) Then
                Me.VerifyLicenseExpirationOperationCompleted = AddressOf Me.OnVerifyLicenseExpirationOperationCompleted
            End If
            Me.InvokeAsync("VerifyLicenseExpiration", New Object() {SerialKey}, Me.VerifyLicenseExpirationOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyLicenseExpirationOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyLicenseExpirationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyLicenseExpirationCompleted(Me, New VerifyLicenseExpirationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveSecurityInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
            ' Five values sent as separate elements in this order: LicenseId, SecurityCode, Email,
            ' SecretQuestion, SecretAnswer. The strings travel as element text in the request body
            ' alongside the header.
            Dim results() As Object = Me.Invoke("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer})
            ' As with the other Boolean operations, Nothing in results(0) becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String)
            Me.SaveSecurityInfoAsync(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer, Nothing)
        End Sub
        
        ''' <summary>
        ''' All five values are copied into the argument array at once, so changing the caller's
        ''' variables afterwards does not affect the pending request.
        ''' </summary>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String, ByVal userState As Object)
            If (Me.SaveSecurityInfoOperationCompleted Is Nothing) Then
                Me.SaveSecurityInfoOperationCompleted = AddressOf Me.OnSaveSecurityInfoOperationCompleted
            End If
            Me.InvokeAsync("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer}, Me.SaveSecurityInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSecurityInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSecurityInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveSecurityInfoCompleted(Me, New SaveSecurityInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecoverSecurityCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
            ' Only the license id is sent; the Boolean reply is all this proxy sees of the result.
            Dim results() As Object = Me.Invoke("RecoverSecurityCode", New Object() {LicenseId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer)
            Me.RecoverSecurityCodeAsync(LicenseId, Nothing)
        End Sub
        
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            ' The RecoverSecurityCode callback is created the first time this runs, following the
            ' same per-operation caching as the others.
            If (Me.RecoverSecurityCodeOperationCompleted Is Nothing) Then
                Me.RecoverSecurityCodeOperationCompleted = AddressOf Me.OnRecoverSecurityCodeOperationCompleted
            End If
            Me.InvokeAsync("RecoverSecurityCode", New Object() {LicenseId}, Me.RecoverSecurityCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecoverSecurityCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecoverSecurityCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecoverSecurityCodeCompleted(Me, New RecoverSecurityCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMinetraConnectionInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMinetraConnectionInfo() As CLS_SQLConnectionInfo
            ' No parameters, so an empty array is sent. The reply is deserialized into a
            ' CLS_SQLConnectionInfo.
            Dim results() As Object = Me.Invoke("GetMinetraConnectionInfo", New Object(-1) {})
            ' A reply without connection info gives Nothing, which the caller must check before
            ' using it to connect.
            Return CType(results(0),CLS_SQLConnectionInfo)
        End Function
        
        Public Overloads Sub GetMinetraConnectionInfoAsync()
            Me.GetMinetraConnectionInfoAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetMinetraConnectionInfoAsync(ByVal userState As Object)
            If (Me.GetMinetraConnectionInfoOperationCompleted Is Nothing) Then
                Me.GetMinetraConnectionInfoOperationCompleted = AddressOf Me.OnGetMinetraConnectionInfoOperationCompleted
            End If
            ' Starts the same request as the sync function without blocking; the connection info
            ' arrives later in the Completed event args.
            Me.InvokeAsync("GetMinetraConnectionInfo", New Object(-1) {}, Me.GetMinetraConnectionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMinetraConnectionInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMinetraConnectionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMinetraConnectionInfoCompleted(Me, New GetMinetraConnectionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDatabaseUse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatabaseUse(ByVal ProjectId As Integer) As Integer
            ' ProjectId is sent as an integer, and an Integer comes back. Nothing becomes 0, as in
            ' CreateProject.
            Dim results() As Object = Me.Invoke("GetDatabaseUse", New Object() {ProjectId})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer)
            Me.GetDatabaseUseAsync(ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetDatabaseUseOperationCompleted Is Nothing) Then
                Me.GetDatabaseUseOperationCompleted = AddressOf Me.OnGetDatabaseUseOperationCompleted
            End If
            Me.InvokeAsync("GetDatabaseUse", New Object() {ProjectId}, Me.GetDatabaseUseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatabaseUseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatabaseUseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatabaseUseCompleted(Me, New GetDatabaseUseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            ' Deletion is requested by integer id. The Boolean reply turns Nothing into False.
            Dim results() As Object = Me.Invoke("DeleteProject", New Object() {ProjectId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer)
            Me.DeleteProjectAsync(ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.DeleteProjectOperationCompleted Is Nothing) Then
                Me.DeleteProjectOperationCompleted = AddressOf Me.OnDeleteProjectOperationCompleted
            End If
            ' A cancelled delete only stops this client waiting for the reply. The handler then
            ' receives args with Cancelled set.
            Me.InvokeAsync("DeleteProject", New Object() {ProjectId}, Me.DeleteProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProjectCompleted(Me, New DeleteProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' Fetches one project by integer id, while GetProjectByCode identifies it by serial
            ' key and project code. Both return CLS_ProjectInfo.
            Dim results() As Object = Me.Invoke("GetProject", New Object() {ProjectId})
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer)
            Me.GetProjectAsync(ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectOperationCompleted Is Nothing) Then
                Me.GetProjectOperationCompleted = AddressOf Me.OnGetProjectOperationCompleted
            End If
            Me.InvokeAsync("GetProject", New Object() {ProjectId}, Me.GetProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectCompleted(Me, New GetProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectByCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectByCode(ByVal SerialKey As String, ByVal ProjectCode As String) As CLS_ProjectInfo
            ' SerialKey comes before ProjectCode here, while GetSatelliteSerialKey takes
            ' ProgramCode first. Check the argument order when adding similar calls.
            Dim results() As Object = Me.Invoke("GetProjectByCode", New Object() {SerialKey, ProjectCode})
            ' Nothing in the reply passes through as a Nothing CLS_ProjectInfo.
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String)
            Me.GetProjectByCodeAsync(SerialKey, ProjectCode, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String, ByVal userState As Object)
            If (Me.GetProjectByCodeOperationCompleted Is Nothing) Then
                Me.GetProjectByCodeOperationCompleted = AddressOf Me.OnGetProjectByCodeOperationCompleted
            End If
            Me.InvokeAsync("GetProjectByCode", New Object() {SerialKey, ProjectCode}, Me.GetProjectByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectByCodeCompleted(Me, New GetProjectByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadBlacklist() As Integer
            ' No arguments; only the Integer count or status returned by the server reaches the
            ' caller, with Nothing read as 0.
            Dim results() As Object = Me.Invoke("LoadBlacklist", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub LoadBlacklistAsync()
            Me.LoadBlacklistAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadBlacklistAsync(ByVal userState As Object)
            If (Me.LoadBlacklistOperationCompleted Is Nothing) Then
                Me.LoadBlacklistOperationCompleted = AddressOf Me.OnLoadBlacklistOperationCompleted
            End If
            Me.InvokeAsync("LoadBlacklist", New Object(-1) {}, Me.LoadBlacklistOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadBlacklistOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadBlacklistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadBlacklistCompleted(Me, New LoadBlacklistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LoadBlacklistIndividual", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LoadBlacklistIndividual() As Integer
            ' Same shape as LoadBlacklist but calls a separate operation, so the two are not
            ' interchangeable.
            Dim results() As Object = Me.Invoke("LoadBlacklistIndividual", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub LoadBlacklistIndividualAsync()
            Me.LoadBlacklistIndividualAsync(Nothing)
        End Sub
        
        Public Overloads Sub LoadBlacklistIndividualAsync(ByVal userState As Object)
            If (Me.LoadBlacklistIndividualOperationCompleted Is Nothing) Then
                Me.LoadBlacklistIndividualOperationCompleted = AddressOf Me.OnLoadBlacklistIndividualOperationCompleted
            End If
            Me.InvokeAsync("LoadBlacklistIndividual", New Object(-1) {}, Me.LoadBlacklistIndividualOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoadBlacklistIndividualOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoadBlacklistIndividualCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoadBlacklistIndividualCompleted(Me, New LoadBlacklistIndividualCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExistsRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsRFC(ByVal RFC As String) As Integer
            ' Returns an Integer, not a Boolean, and the server decides what each value means.
            ' Nothing in the reply becomes 0.
            Dim results() As Object = Me.Invoke("ExistsRFC", New Object() {RFC})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String)
            Me.ExistsRFCAsync(RFC, Nothing)
        End Sub
        
        Public Overloads Sub ExistsRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ExistsRFCOperationCompleted Is Nothing) Then
                Me.ExistsRFCOperationCompleted = AddressOf Me.OnExistsRFCOperationCompleted
            End If
            Me.InvokeAsync("ExistsRFC", New Object() {RFC}, Me.ExistsRFCOperationCompleted, userState)
        End Sub
        
        Private Sub OnExistsRFCOperationCompleted(ByVal arg As Object)
            If (Not (Me.ExistsRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExistsRFCCompleted(Me, New ExistsRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListasRFC", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListasRFC(ByVal RFC As String) As String()
            ' The same RFC argument as ExistsRFC, but the reply is a string array that may come
            ' back as Nothing.
            Dim results() As Object = Me.Invoke("ListasRFC", New Object() {RFC})
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub ListasRFCAsync(ByVal RFC As String)
            Me.ListasRFCAsync(RFC, Nothing)
        End Sub
        
        Public Overloads Sub ListasRFCAsync(ByVal RFC As String, ByVal userState As Object)
            If (Me.ListasRFCOperationCompleted Is Nothing) Then
                Me.ListasRFCOperationCompleted = AddressOf Me.OnListasRFCOperationCompleted
            End If
            Me.InvokeAsync("ListasRFC", New Object() {RFC}, Me.ListasRFCOperationCompleted, userState)
        End Sub
        
        Private Sub OnListasRFCOperationCompleted(ByVal arg As Object)
            If (Not (Me.ListasRFCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListasRFCCompleted(Me, New ListasRFCCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateDemoLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateDemoLicense(ByVal ClientInfo As CLS_ClientInfo) As CLS_LicenseInfo
            ' Takes a CLS_ClientInfo, the same type GetLicenseOwner returns, and answers with a
            ' CLS_LicenseInfo, the same type GetLicense returns.
            Dim results() As Object = Me.Invoke("CreateDemoLicense", New Object() {ClientInfo})
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo)
            Me.CreateDemoLicenseAsync(ClientInfo, Nothing)
        End Sub
        
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo, ByVal userState As Object)
            If (Me.CreateDemoLicenseOperationCompleted Is Nothing) Then
                Me.CreateDemoLicenseOperationCompleted = AddressOf Me.OnCreateDemoLicenseOperationCompleted
            End If
            ' The whole client object is captured in the argument array when the call starts.
            Me.InvokeAsync("CreateDemoLicense", New Object() {ClientInfo}, Me.CreateDemoLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateDemoLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateDemoLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateDemoLicenseCompleted(Me, New CreateDemoLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
            ' ProgramCode first, then SerialKey. The reply is a single CLS_SatelliteSerialKeyInfo,
            ' the element type of the array from GetProjectSerialKey.
            Dim results() As Object = Me.Invoke("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey})
            Return CType(results(0),CLS_SatelliteSerialKeyInfo)
        End Function
        
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.GetSatelliteSerialKeyAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.GetSatelliteSerialKeyOperationCompleted = AddressOf Me.OnGetSatelliteSerialKeyOperationCompleted
            End If
            Me.InvokeAsync("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey}, Me.GetSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSatelliteSerialKeyCompleted(Me, New GetSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Long
            ' ProjectId is Decimal here, while RegisterSatelliteSerialKey and the project methods
            ' use Integer. VB widens an Integer argument to Decimal without a cast.
            Dim results() As Object = Me.Invoke("RegisterSatellite", New Object() {ProjectId, ProgramCode})
            ' The Long result turns Nothing into 0.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.RegisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.RegisterSatelliteOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteOperationCompleted = AddressOf Me.OnRegisterSatelliteOperationCompleted
            End If
            ' Both values, the Decimal id and the program code, go into the argument array in the
            ' same order as in the sync call.
            Me.InvokeAsync("RegisterSatellite", New Object() {ProjectId, ProgramCode}, Me.RegisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteCompleted(Me, New RegisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UnregisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Boolean
            ' Takes the same Decimal and string pair as RegisterSatellite, but returns a Boolean.
            Dim results() As Object = Me.Invoke("UnregisterSatellite", New Object() {ProjectId, ProgramCode})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.UnregisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.UnregisterSatelliteOperationCompleted Is Nothing) Then
                Me.UnregisterSatelliteOperationCompleted = AddressOf Me.OnUnregisterSatelliteOperationCompleted
            End If
            Me.InvokeAsync("UnregisterSatellite", New Object() {ProjectId, ProgramCode}, Me.UnregisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnregisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnregisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnregisterSatelliteCompleted(Me, New UnregisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SatelliteSerialIsValidForRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SatelliteSerialIsValidForRegister(ByVal ProgramCode As String, ByVal SerialKey As String) As String
            ' Same arguments as GetSatelliteSerialKey, but the reply is a string. Its contents are
            ' defined by the server and are not parsed here.
            Dim results() As Object = Me.Invoke("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.SatelliteSerialIsValidForRegisterAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.SatelliteSerialIsValidForRegisterOperationCompleted Is Nothing) Then
                Me.SatelliteSerialIsValidForRegisterOperationCompleted = AddressOf Me.OnSatelliteSerialIsValidForRegisterOperationCompleted
            End If
            Me.InvokeAsync("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey}, Me.SatelliteSerialIsValidForRegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnSatelliteSerialIsValidForRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.SatelliteSerialIsValidForRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SatelliteSerialIsValidForRegisterCompleted(Me, New SatelliteSerialIsValidForRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            ' Three arguments in order: the Integer ProjectId, ProgramCode, SerialKey. Nothing in
            ' the Boolean reply becomes False.
            Dim results() As Object = Me.Invoke("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.RegisterSatelliteSerialKeyAsync(ProjectId, ProgramCode, SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.RegisterSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteSerialKeyOperationCompleted = AddressOf Me.OnRegisterSatelliteSerialKeyOperationCompleted
            End If
            ' All three values are fixed in the argument array at call time, matching the sync
            ' function's order.
            Me.InvokeAsync("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey}, Me.RegisterSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteSerialKeyCompleted(Me, New RegisterSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectSerialKey(ByVal ProjectId As Integer) As CLS_SatelliteSerialKeyInfo()
            ' Returns all serial-key records for an integer project id. An absent array passes
            ' through as Nothing.
            Dim results() As Object = Me.Invoke("GetProjectSerialKey", New Object() {ProjectId})
            Return CType(results(0),CLS_SatelliteSerialKeyInfo())
        End Function
        
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer)
            Me.GetProjectSerialKeyAsync(ProjectId, Nothing)
        End Sub
        
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectSerialKeyOperationCompleted Is Nothing) Then
                Me.GetProjectSerialKeyOperationCompleted = AddressOf Me.OnGetProjectSerialKeyOperationCompleted
            End If
            Me.InvokeAsync("GetProjectSerialKey", New Object() {ProjectId}, Me.GetProjectSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectSerialKeyCompleted(Me, New GetProjectSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrainingSatellites", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTrainingSatellites() As CLS_SatelliteInfo()
            ' No arguments; returns an array of CLS_SatelliteInfo, which is a different element
            ' type from the serial-key records above.
            Dim results() As Object = Me.Invoke("GetTrainingSatellites", New Object(-1) {})
            Return CType(results(0),CLS_SatelliteInfo())
        End Function
        
        Public Overloads Sub GetTrainingSatellitesAsync()
            Me.GetTrainingSatellitesAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetTrainingSatellitesAsync(ByVal userState As Object)
            If (Me.GetTrainingSatellitesOperationCompleted Is Nothing) Then
                Me.GetTrainingSatellitesOperationCompleted = AddressOf Me.OnGetTrainingSatellitesOperationCompleted
            End If
            Me.InvokeAsync("GetTrainingSatellites", New Object(-1) {}, Me.GetTrainingSatellitesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTrainingSatellitesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTrainingSatellitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTrainingSatellitesCompleted(Me, New GetTrainingSatellitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateTrainingProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
            ' TrainingProjectId then SerialKey. The Integer reply turns Nothing into 0.
            Dim results() As Object = Me.Invoke("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String)
            Me.CreateTrainingProjectAsync(TrainingProjectId, SerialKey, Nothing)
        End Sub
        
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CreateTrainingProjectOperationCompleted Is Nothing) Then
                Me.CreateTrainingProjectOperationCompleted = AddressOf Me.OnCreateTrainingProjectOperationCompleted
            End If
            Me.InvokeAsync("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey}, Me.CreateTrainingProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTrainingProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateTrainingProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateTrainingProjectCompleted(Me, New CreateTrainingProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetObtenerVersion() As System.Data.DataTable
            ' The reply is a DataTable. DataTable serializes itself together with its schema, so
            ' column names and types come from the server.
            Dim results() As Object = Me.Invoke("GetObtenerVersion", New Object(-1) {})
            ' A reply without a table gives Nothing, not an empty table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetObtenerVersionAsync()
            Me.GetObtenerVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetObtenerVersionAsync(ByVal userState As Object)
            If (Me.GetObtenerVersionOperationCompleted Is Nothing) Then
                Me.GetObtenerVersionOperationCompleted = AddressOf Me.OnGetObtenerVersionOperationCompleted
            End If
            Me.InvokeAsync("GetObtenerVersion", New Object(-1) {}, Me.GetObtenerVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObtenerVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetObtenerVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObtenerVersionCompleted(Me, New GetObtenerVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersionByLicenseAndProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersionByLicenseAndProject(ByVal License As String, ByVal Project As String) As System.Data.DataTable
            ' License and Project are both sent as strings, even though other methods identify
            ' projects by integer id.
            Dim results() As Object = Me.Invoke("GetVersionByLicenseAndProject", New Object() {License, Project})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String)
            Me.GetVersionByLicenseAndProjectAsync(License, Project, Nothing)
        End Sub
        
        Public Overloads Sub GetVersionByLicenseAndProjectAsync(ByVal License As String, ByVal Project As String, ByVal userState As Object)
            If (Me.GetVersionByLicenseAndProjectOperationCompleted Is Nothing) Then
                Me.GetVersionByLicenseAndProjectOperationCompleted = AddressOf Me.OnGetVersionByLicenseAndProjectOperationCompleted
            End If
            Me.InvokeAsync("GetVersionByLicenseAndProject", New Object() {License, Project}, Me.GetVersionByLicenseAndProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionByLicenseAndProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionByLicenseAndProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersionByLicenseAndProjectCompleted(Me, New GetVersionByLicenseAndProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetObtenerUrlDescarga", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetObtenerUrlDescarga(ByVal Version_Solicitada As String) As String
            ' Sends the requested version string and returns whatever string the server supplies
            ' for it.
            Dim results() As Object = Me.Invoke("GetObtenerUrlDescarga", New Object() {Version_Solicitada})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String)
            Me.GetObtenerUrlDescargaAsync(Version_Solicitada, Nothing)
        End Sub
        
        Public Overloads Sub GetObtenerUrlDescargaAsync(ByVal Version_Solicitada As String, ByVal userState As Object)
            If (Me.GetObtenerUrlDescargaOperationCompleted Is Nothing) Then
                Me.GetObtenerUrlDescargaOperationCompleted = AddressOf Me.OnGetObtenerUrlDescargaOperationCompleted
            End If
            Me.InvokeAsync("GetObtenerUrlDescarga", New Object() {Version_Solicitada}, Me.GetObtenerUrlDescargaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetObtenerUrlDescargaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetObtenerUrlDescargaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetObtenerUrlDescargaCompleted(Me, New GetObtenerUrlDescargaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFoliosLicense(ByVal License As String) As Integer
            ' License is a string here, while GetFoliosDescargados takes an integer license id.
            ' The Integer reply turns Nothing into 0.
            Dim results() As Object = Me.Invoke("GetFoliosLicense", New Object() {License})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String)
            Me.GetFoliosLicenseAsync(License, Nothing)
        End Sub
        
        Public Overloads Sub GetFoliosLicenseAsync(ByVal License As String, ByVal userState As Object)
            If (Me.GetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.GetFoliosLicenseOperationCompleted = AddressOf Me.OnGetFoliosLicenseOperationCompleted
            End If
            Me.InvokeAsync("GetFoliosLicense", New Object() {License}, Me.GetFoliosLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFoliosLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFoliosLicenseCompleted(Me, New GetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetFoliosLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetFoliosLicense(ByVal Movimiento As CLS_FoliosControlInfo) As String
            ' Sends a CLS_FoliosControlInfo serialized as XML and returns the server's text reply
            ' without interpreting it.
            Dim results() As Object = Me.Invoke("SetFoliosLicense", New Object() {Movimiento})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo)
            Me.SetFoliosLicenseAsync(Movimiento, Nothing)
        End Sub
        
        Public Overloads Sub SetFoliosLicenseAsync(ByVal Movimiento As CLS_FoliosControlInfo, ByVal userState As Object)
            If (Me.SetFoliosLicenseOperationCompleted Is Nothing) Then
                Me.SetFoliosLicenseOperationCompleted = AddressOf Me.OnSetFoliosLicenseOperationCompleted
            End If
            Me.InvokeAsync("SetFoliosLicense", New Object() {Movimiento}, Me.SetFoliosLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetFoliosLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetFoliosLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetFoliosLicenseCompleted(Me, New SetFoliosLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFoliosDescargados", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFoliosDescargados(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer) As System.Data.DataTable
            ' IdLicencia then IdProyecto, both integers, in the web method's order. The DataTable
            ' arrives with its own schema, or as Nothing.
            Dim results() As Object = Me.Invoke("GetFoliosDescargados", New Object() {IdLicencia, IdProyecto})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer)
            Me.GetFoliosDescargadosAsync(IdLicencia, IdProyecto, Nothing)
        End Sub
        
        Public Overloads Sub GetFoliosDescargadosAsync(ByVal IdLicencia As Integer, ByVal IdProyecto As Integer, ByVal userState As Object)
            If (Me.GetFoliosDescargadosOperationCompleted Is Nothing) Then
                Me.GetFoliosDescargadosOperationCompleted = AddressOf Me.OnGetFoliosDescargadosOperationCompleted
            End If
            Me.InvokeAsync("GetFoliosDescargados", New Object() {IdLicencia, IdProyecto}, Me.GetFoliosDescargadosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFoliosDescargadosOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFoliosDescargadosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFoliosDescargadosCompleted(Me, New GetFoliosDescargadosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveInfoCambioCFDI33", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveInfoCambioCFDI33(ByVal paramsString As String) As Integer
            ' paramsString is sent as one opaque string, so any structure inside it must be built
            ' by the caller. The Integer reply turns Nothing into 0.
            Dim results() As Object = Me.Invoke("SaveInfoCambioCFDI33", New Object() {paramsString})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String)
            Me.SaveInfoCambioCFDI33Async(paramsString, Nothing)
        End Sub
        
        ''' <summary>
        ''' The last async pair; its callback is cached the same way as every other operation's.
        ''' </summary>
        Public Overloads Sub SaveInfoCambioCFDI33Async(ByVal paramsString As String, ByVal userState As Object)
            If (Me.SaveInfoCambioCFDI33OperationCompleted Is Nothing) Then
                Me.SaveInfoCambioCFDI33OperationCompleted = AddressOf Me.OnSaveInfoCambioCFDI33OperationCompleted
            End If
            Me.InvokeAsync("SaveInfoCambioCFDI33", New Object() {paramsString}, Me.SaveInfoCambioCFDI33OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for the last operation. As with the others, it drops the outcome when
        ''' SaveInfoCambioCFDI33Completed has no subscribers.
        ''' </summary>
        Private Sub OnSaveInfoCambioCFDI33OperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveInfoCambioCFDI33CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveInfoCambioCFDI33Completed(Me, New SaveInfoCambioCFDI33CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with the same userState object, and its
        ''' Completed args then show Cancelled. Because this uses Shadows, a call through a
        ''' base-class reference reaches the base method directly, with the same effect.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local for the default-credentials rule. Both the
        ''' constructor and the Url setter call it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, which also keeps New Uri from being
            ' called with them.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri needs an absolute URI. A relative or malformed string throws
            ' UriFormatException, which reaches whoever constructed the proxy or assigned Url.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
