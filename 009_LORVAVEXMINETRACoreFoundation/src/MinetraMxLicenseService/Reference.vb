' Calls a remote SOAP license service over HTTP. Each operation is a blocking function that packs
' its arguments into an object array, sends them through the inherited Invoke, and casts the first
' element of the reply to the declared return type. Each operation also has a pair of Async
' overloads that start the same request through InvokeAsync and report back later: a private
' handler turns the base class's InvokeCompletedEventArgs into a matching Completed event. Every
' operation carries whatever object AuthSoapHdValue holds at call time as a SOAP header. The
' constructor and the Url and UseDefaultCredentials setters share one flag, so default credentials
' switched on automatically for a localhost endpoint are switched off again when the address moves
' elsewhere, unless a caller set them directly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.MinetraLicenseService
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace MinetraMxLicenseService
    
    ''' <summary>
    ''' The binding name ties the operation methods below to the ServiceSoap binding of the service
    ''' description. DebuggerStepThrough makes the debugger step over these members rather than into
    ''' them. DesignerCategory "code" keeps the class out of the component designer even though the
    ''' base type is a component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for AuthSoapHdValue. The SoapHeader attribute on every operation names
        ''' that property, so the object held here when a call starts is what gets serialized into
        ''' the request header. It stays Nothing until a caller assigns it, and nothing in this
        ''' class assigns it.
        ''' </summary>
        Private authSoapHdValueField As AuthSoapHd
        
        ''' <summary>
        ''' Completion delegate for HelloWorldAsync. It is created on the first async call and
        ''' reused afterwards, so repeated calls do not build a new delegate each time. Every
        ''' OperationCompleted field below follows the same lazy pattern, and none is ever cleared.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Built the first time GetLicenseOwnerAsync runs; it always points at
        ''' OnGetLicenseOwnerOperationCompleted.
        ''' </summary>
        Private GetLicenseOwnerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateProjectVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CanCreateNewProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerifyLicenseExpirationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSecurityInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RecoverSecurityCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMinetraConnectionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatabaseUseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for DeleteProjectAsync; like the others, it lives as long as this proxy
        ''' instance.
        ''' </summary>
        Private DeleteProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateDemoLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnregisterSatelliteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SatelliteSerialIsValidForRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterSatelliteSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProjectSerialKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTrainingSatellitesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Last of the per-operation callbacks. Each async operation has exactly one such field, so
        ''' adding an operation needs a new field, event, handler and pair of Async overloads.
        ''' </summary>
        Private CreateTrainingProjectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only after the constructor switched default credentials on by itself for a local
        ''' endpoint. It becomes True when the constructor finds a non-local URL or when any caller
        ''' assigns UseDefaultCredentials. The Url setter reads it to decide whether it may switch
        ''' those credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first so the inherited protocol state exists before Url
            ' and UseDefaultCredentials are assigned below.
            MyBase.New
            ' The endpoint comes from the application settings entry. Assigning through Me.Url
            ' goes through the overloaded setter below. Its credential branch only acts when the
            ' previous base URL was already local, so this first assignment normally just stores
            ' the address.
            Me.Url = My.MySettings.Default.PrivoRia_MinetraMxLicenseService_Service
            ' A localhost address on port 1024 or above counts as local. For example, a settings
            ' URL on localhost port 8080 takes this branch, while the same host on port 80, or
            ' with no port on http, does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through this class's UseDefaultCredentials setter, which also sets
                ' useDefaultCredentialsSetExplicitly to True; that is why the next line has to
                ' follow this one.
                Me.UseDefaultCredentials = true
                ' Resets the flag the setter just raised, marking the credentials as chosen
                ' automatically so a later move to a non-local Url may switch them off. Swapping
                ' these two lines would leave the flag True and the credentials stuck on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credentials keep their base default but are marked
                ' as explicit. The Url setter's switch-off branch therefore never fires for an
                ' instance built this way, since only the branch above leaves the flag False.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header object sent with every operation. The accessors read and write
        ''' authSoapHdValueField with no checks, so it may be Nothing, and a change takes effect on
        ''' the next call.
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
        ''' Hides the base Url so that changing the endpoint can also undo the automatic credential
        ''' choice made in the constructor. Reads fall straight through to the base value.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current URL is local, the credentials were
                ' switched on automatically, and the new URL is not local. Example: built for
                ' localhost port 8080 and then pointed at a remote host, UseDefaultCredentials
                ' goes from True to False. Pointed at localhost port 9090 instead, it stays True.
                ' AndAlso short-circuits, so the new value is only parsed when the first two tests
                ' pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so useDefaultCredentialsSetExplicitly
                    ' stays False. Going through Me.UseDefaultCredentials would mark the choice as
                    ' explicit and end the automatic behaviour.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored only after the check, because the check needs the old value
                ' from MyBase.Url. A stored or new value that System.Uri cannot parse makes
                ' IsLocalFileSystemWebService throw, and the URL is then left unchanged.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any assignment by a caller is recorded as an explicit
        ''' choice. After that the Url setter leaves the credentials alone.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base property holds the actual value used for requests; this class keeps
                ' only the flag.
                MyBase.UseDefaultCredentials = value
                ' Once True, nothing in this class sets the flag back to False outside the
                ' constructor. A single explicit assignment, even one repeating the current value,
                ' disables the automatic switch-off for the life of the instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLicenseOwnerCompleted As GetLicenseOwnerCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateProjectCompleted As CreateProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateProjectVersionCompleted As UpdateProjectVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectsCompleted As GetProjectsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLicenseCompleted As GetLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event CanCreateNewProjectCompleted As CanCreateNewProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event VerifyLicenseExpirationCompleted As VerifyLicenseExpirationCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveSecurityInfoCompleted As SaveSecurityInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event RecoverSecurityCodeCompleted As RecoverSecurityCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetMinetraConnectionInfoCompleted As GetMinetraConnectionInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatabaseUseCompleted As GetDatabaseUseCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteProjectCompleted As DeleteProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectCompleted As GetProjectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectByCodeCompleted As GetProjectByCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateDemoLicenseCompleted As CreateDemoLicenseCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSatelliteSerialKeyCompleted As GetSatelliteSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterSatelliteCompleted As RegisterSatelliteCompletedEventHandler
        
        '''<remarks/>
        Public Event UnregisterSatelliteCompleted As UnregisterSatelliteCompletedEventHandler
        
        '''<remarks/>
        Public Event SatelliteSerialIsValidForRegisterCompleted As SatelliteSerialIsValidForRegisterCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterSatelliteSerialKeyCompleted As RegisterSatelliteSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProjectSerialKeyCompleted As GetProjectSerialKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTrainingSatellitesCompleted As GetTrainingSatellitesCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateTrainingProjectCompleted As CreateTrainingProjectCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array, because a VB array bound gives the highest
            ' index, so no parameters are sent. Invoke blocks until the reply arrives and returns
            ' the reply values as an object array, with the return value first.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The first element is the operation's return value. CType to String passes a Nothing
            ' reply through as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' The short overload forwards Nothing as userState, so the Completed event's UserState
            ' is Nothing and concurrent calls cannot be told apart by it.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Lazy creation of the delegate: the check makes the first call build it, and later
            ' calls reuse the same instance.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' InvokeAsync returns at once. When the request finishes, whether it succeeds or
            ' fails, the base class invokes the callback with an InvokeCompletedEventArgs through
            ' the asynchronous operation it captured for this call. userState travels with the
            ' request untouched.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the base class reports completion. arg is typed as Object because
        ''' SendOrPostCallback takes a single Object, so it is cast back before use.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden delegate field VB creates for the
            ' HelloWorldCompleted event. With no handler attached the outcome, including any
            ' Error, is dropped without notice. Every handler below makes the same check.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                ' The cast assumes the base class passes an InvokeCompletedEventArgs; any other
                ' object would raise InvalidCastException on this line.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed over unchanged, so a handler
                ' sees exactly what the base class reported and has to look at Error and Cancelled
                ' itself.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicenseOwner", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicenseOwner(ByVal LicenseId As Integer) As CLS_ClientInfo
            ' With the Wrapped parameter style, the request element is named after the operation
            ' and each array entry becomes a child element named after the matching parameter.
            ' Renaming LicenseId, or reordering the array, therefore changes what the server
            ' receives.
            Dim results() As Object = Me.Invoke("GetLicenseOwner", New Object() {LicenseId})
            ' A reply with no owner casts to Nothing rather than throwing, so callers get Nothing
            ' back.
            Return CType(results(0),CLS_ClientInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer)
            ' Forwards with Nothing as userState; the result arrives only through
            ' GetLicenseOwnerCompleted.
            Me.GetLicenseOwnerAsync(LicenseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLicenseOwnerAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.GetLicenseOwnerOperationCompleted Is Nothing) Then
                Me.GetLicenseOwnerOperationCompleted = AddressOf Me.OnGetLicenseOwnerOperationCompleted
            End If
            ' This argument array must match the one built in GetLicenseOwner in count and order.
            ' The two are written separately, so a change to one needs the same change in the
            ' other.
            Me.InvokeAsync("GetLicenseOwner", New Object() {LicenseId}, Me.GetLicenseOwnerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOwnerOperationCompleted(ByVal arg As Object)
            ' No subscriber means the owner lookup result is discarded.
            If (Not (Me.GetLicenseOwnerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseOwnerCompleted(Me, New GetLicenseOwnerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            ' CType on an Object follows VB conversion rules, so a Nothing result would become 0
            ' here rather than throw.
            Dim results() As Object = Me.Invoke("CreateProject", New Object() {ProjectInfo})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo)
            ' Delegates to the three-argument overload with a Nothing token.
            Me.CreateProjectAsync(ProjectInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateProjectAsync(ByVal ProjectInfo As CLS_ProjectInfo, ByVal userState As Object)
            If (Me.CreateProjectOperationCompleted Is Nothing) Then
                ' The same delegate serves every CreateProjectAsync call on this instance; calls
                ' are told apart only by their userState.
                Me.CreateProjectOperationCompleted = AddressOf Me.OnCreateProjectOperationCompleted
            End If
            ' ProjectInfo is sent as one object; its public members are written into the request
            ' by the XML serializer.
            Me.InvokeAsync("CreateProject", New Object() {ProjectInfo}, Me.CreateProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the integer through CreateProjectCompletedEventArgs, not as
                ' a return value.
                RaiseEvent CreateProjectCompleted(Me, New CreateProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProjectVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
            ' Arguments go in the order ProjectId, ProductVersion. ProductVersion is passed as
            ' given, and Nothing is sent as Nothing.
            Dim results() As Object = Me.Invoke("UpdateProjectVersion", New Object() {ProjectId, ProductVersion})
            ' A Nothing result would convert to False through CType, so a False return alone does
            ' not distinguish an empty reply from a negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String)
            Me.UpdateProjectVersionAsync(ProjectId, ProductVersion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateProjectVersionAsync(ByVal ProjectId As Integer, ByVal ProductVersion As String, ByVal userState As Object)
            If (Me.UpdateProjectVersionOperationCompleted Is Nothing) Then
                Me.UpdateProjectVersionOperationCompleted = AddressOf Me.OnUpdateProjectVersionOperationCompleted
            End If
            ' The async form sends the same two values in the same order as the blocking form.
            Me.InvokeAsync("UpdateProjectVersion", New Object() {ProjectId, ProductVersion}, Me.UpdateProjectVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateProjectVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateProjectVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateProjectVersionCompleted(Me, New UpdateProjectVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjects", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjects(ByVal SerialKey As String) As CLS_ProjectInfo()
            ' SerialKey is the only argument; it is not checked or trimmed on this side.
            Dim results() As Object = Me.Invoke("GetProjects", New Object() {SerialKey})
            ' The whole reply is cast to a CLS_ProjectInfo array. If the reply holds no array, the
            ' cast yields Nothing, so callers should allow for Nothing as well as an empty array.
            Return CType(results(0),CLS_ProjectInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String)
            Me.GetProjectsAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectsAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetProjectsOperationCompleted Is Nothing) Then
                Me.GetProjectsOperationCompleted = AddressOf Me.OnGetProjectsOperationCompleted
            End If
            ' The project list arrives later through GetProjectsCompleted; until then nothing is
            ' returned to the caller.
            Me.InvokeAsync("GetProjects", New Object() {SerialKey}, Me.GetProjectsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectsCompleted(Me, New GetProjectsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
            ' Same single-key request shape as GetProjects, but the reply is one CLS_LicenseInfo.
            Dim results() As Object = Me.Invoke("GetLicense", New Object() {SerialKey})
            ' An unknown key that the server answers with an empty value comes back as Nothing.
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String)
            Me.GetLicenseAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLicenseAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetLicenseOperationCompleted Is Nothing) Then
                Me.GetLicenseOperationCompleted = AddressOf Me.OnGetLicenseOperationCompleted
            End If
            ' The userState given here is returned in GetLicenseCompleted, which lets one handler
            ' serve several concurrent license lookups.
            Me.InvokeAsync("GetLicense", New Object() {SerialKey}, Me.GetLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLicenseCompleted(Me, New GetLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CanCreateNewProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
            ' The decision itself is made by the server; this method only carries the key and
            ' returns the Boolean.
            Dim results() As Object = Me.Invoke("CanCreateNewProject", New Object() {SerialKey})
            ' As with the other Boolean operations, a Nothing reply would read as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String)
            Me.CanCreateNewProjectAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CanCreateNewProjectAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CanCreateNewProjectOperationCompleted Is Nothing) Then
                Me.CanCreateNewProjectOperationCompleted = AddressOf Me.OnCanCreateNewProjectOperationCompleted
            End If
            ' Starts the same check without blocking; the answer comes back through
            ' CanCreateNewProjectCompleted.
            Me.InvokeAsync("CanCreateNewProject", New Object() {SerialKey}, Me.CanCreateNewProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCanCreateNewProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CanCreateNewProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CanCreateNewProjectCompleted(Me, New CanCreateNewProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerifyLicenseExpiration", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyLicenseExpiration(ByVal SerialKey As String) As String
            ' Unlike the other checks, this returns a String. Its content is set by the service
            ' and is not inspected here.
            Dim results() As Object = Me.Invoke("VerifyLicenseExpiration", New Object() {SerialKey})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String)
            Me.VerifyLicenseExpirationAsync(SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VerifyLicenseExpirationAsync(ByVal SerialKey As String, ByVal userState As Object)
            If (Me.VerifyLicenseExpirationOperationCompleted Is Nothing) Then
                Me.VerifyLicenseExpirationOperationCompleted = AddressOf Me.OnVerifyLicenseExpirationOperationCompleted
            End If
            ' Reuses the delegate cached in VerifyLicenseExpirationOperationCompleted after the
            ' first call.
            Me.InvokeAsync("VerifyLicenseExpiration", New Object() {SerialKey}, Me.VerifyLicenseExpirationOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerifyLicenseExpirationOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerifyLicenseExpirationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerifyLicenseExpirationCompleted(Me, New VerifyLicenseExpirationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveSecurityInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
            ' Five values are sent in declaration order: LicenseId, SecurityCode, Email,
            ' SecretQuestion, SecretAnswer. None is checked on this side, and each travels in the
            ' request body as given.
            Dim results() As Object = Me.Invoke("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String)
            ' Six-argument overload with a Nothing token; the result arrives only through
            ' SaveSecurityInfoCompleted.
            Me.SaveSecurityInfoAsync(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveSecurityInfoAsync(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String, ByVal userState As Object)
            If (Me.SaveSecurityInfoOperationCompleted Is Nothing) Then
                Me.SaveSecurityInfoOperationCompleted = AddressOf Me.OnSaveSecurityInfoOperationCompleted
            End If
            ' This array must list the same five values, in the same order, as the blocking
            ' SaveSecurityInfo.
            Me.InvokeAsync("SaveSecurityInfo", New Object() {LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer}, Me.SaveSecurityInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSecurityInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSecurityInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveSecurityInfoCompleted(Me, New SaveSecurityInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecoverSecurityCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
            ' Only the license id is sent; the Boolean reply reflects whatever the server decides.
            Dim results() As Object = Me.Invoke("RecoverSecurityCode", New Object() {LicenseId})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer)
            Me.RecoverSecurityCodeAsync(LicenseId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecoverSecurityCodeAsync(ByVal LicenseId As Integer, ByVal userState As Object)
            If (Me.RecoverSecurityCodeOperationCompleted Is Nothing) Then
                Me.RecoverSecurityCodeOperationCompleted = AddressOf Me.OnRecoverSecurityCodeOperationCompleted
            End If
            ' RecoverSecurityCodeAsync sends the same single id and reports through
            ' RecoverSecurityCodeCompleted.
            Me.InvokeAsync("RecoverSecurityCode", New Object() {LicenseId}, Me.RecoverSecurityCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecoverSecurityCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecoverSecurityCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecoverSecurityCodeCompleted(Me, New RecoverSecurityCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMinetraConnectionInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMinetraConnectionInfo() As CLS_SQLConnectionInfo
            ' Takes no parameters, so an empty array is sent. Only the header from AuthSoapHdValue
            ' accompanies the request.
            Dim results() As Object = Me.Invoke("GetMinetraConnectionInfo", New Object(-1) {})
            ' The reply is cast to CLS_SQLConnectionInfo, from one of the imported namespaces; a
            ' Nothing reply stays Nothing.
            Return CType(results(0),CLS_SQLConnectionInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMinetraConnectionInfoAsync()
            Me.GetMinetraConnectionInfoAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMinetraConnectionInfoAsync(ByVal userState As Object)
            If (Me.GetMinetraConnectionInfoOperationCompleted Is Nothing) Then
                Me.GetMinetraConnectionInfoOperationCompleted = AddressOf Me.OnGetMinetraConnectionInfoOperationCompleted
            End If
            ' Zero-argument async form; the connection details come back through
            ' GetMinetraConnectionInfoCompleted.
            Me.InvokeAsync("GetMinetraConnectionInfo", New Object(-1) {}, Me.GetMinetraConnectionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMinetraConnectionInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMinetraConnectionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMinetraConnectionInfoCompleted(Me, New GetMinetraConnectionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDatabaseUse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatabaseUse(ByVal ProjectId As Integer) As Integer
            ' Returns an Integer, which with CType becomes 0 if the reply value is Nothing.
            Dim results() As Object = Me.Invoke("GetDatabaseUse", New Object() {ProjectId})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer)
            Me.GetDatabaseUseAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDatabaseUseAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetDatabaseUseOperationCompleted Is Nothing) Then
                Me.GetDatabaseUseOperationCompleted = AddressOf Me.OnGetDatabaseUseOperationCompleted
            End If
            ' ProjectId is boxed into the array here exactly as in the blocking form.
            Me.InvokeAsync("GetDatabaseUse", New Object() {ProjectId}, Me.GetDatabaseUseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatabaseUseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatabaseUseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatabaseUseCompleted(Me, New GetDatabaseUseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeleteProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            ' The Boolean reply is returned as sent. This class keeps no local record of projects,
            ' so no local state changes after a delete.
            Dim results() As Object = Me.Invoke("DeleteProject", New Object() {ProjectId})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer)
            Me.DeleteProjectAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteProjectAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.DeleteProjectOperationCompleted Is Nothing) Then
                Me.DeleteProjectOperationCompleted = AddressOf Me.OnDeleteProjectOperationCompleted
            End If
            ' The async delete is identified only by the userState the caller supplies.
            Me.InvokeAsync("DeleteProject", New Object() {ProjectId}, Me.DeleteProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteProjectCompleted(Me, New DeleteProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
            ' Lookup by numeric id; GetProjectByCode below looks the same type up by key and code
            ' instead.
            Dim results() As Object = Me.Invoke("GetProject", New Object() {ProjectId})
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectAsync(ByVal ProjectId As Integer)
            Me.GetProjectAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectByCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectByCode(ByVal SerialKey As String, ByVal ProjectCode As String) As CLS_ProjectInfo
            ' SerialKey comes first and ProjectCode second; swapping them in the array would send
            ' each under the other's element name.
            Dim results() As Object = Me.Invoke("GetProjectByCode", New Object() {SerialKey, ProjectCode})
            ' Shares its CLS_ProjectInfo result type with GetProject, so either lookup can feed
            ' the same caller code.
            Return CType(results(0),CLS_ProjectInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String)
            Me.GetProjectByCodeAsync(SerialKey, ProjectCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectByCodeAsync(ByVal SerialKey As String, ByVal ProjectCode As String, ByVal userState As Object)
            If (Me.GetProjectByCodeOperationCompleted Is Nothing) Then
                Me.GetProjectByCodeOperationCompleted = AddressOf Me.OnGetProjectByCodeOperationCompleted
            End If
            ' Async form with the same argument order as GetProjectByCode.
            Me.InvokeAsync("GetProjectByCode", New Object() {SerialKey, ProjectCode}, Me.GetProjectByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectByCodeCompleted(Me, New GetProjectByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateDemoLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateDemoLicense(ByVal ClientInfo As CLS_ClientInfo) As CLS_LicenseInfo
            ' ClientInfo is sent as one serialized object, and the reply is a whole
            ' CLS_LicenseInfo rather than a flag or id.
            Dim results() As Object = Me.Invoke("CreateDemoLicense", New Object() {ClientInfo})
            Return CType(results(0),CLS_LicenseInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo)
            Me.CreateDemoLicenseAsync(ClientInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateDemoLicenseAsync(ByVal ClientInfo As CLS_ClientInfo, ByVal userState As Object)
            If (Me.CreateDemoLicenseOperationCompleted Is Nothing) Then
                Me.CreateDemoLicenseOperationCompleted = AddressOf Me.OnCreateDemoLicenseOperationCompleted
            End If
            ' The new license reaches the caller only through CreateDemoLicenseCompleted.
            Me.InvokeAsync("CreateDemoLicense", New Object() {ClientInfo}, Me.CreateDemoLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateDemoLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateDemoLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateDemoLicenseCompleted(Me, New CreateDemoLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
            ' ProgramCode comes before SerialKey here, the reverse of the order in
            ' GetProjectByCode, which has to be kept when calling.
            Dim results() As Object = Me.Invoke("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey})
            Return CType(results(0),CLS_SatelliteSerialKeyInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.GetSatelliteSerialKeyAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSatelliteSerialKeyAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.GetSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.GetSatelliteSerialKeyOperationCompleted = AddressOf Me.OnGetSatelliteSerialKeyOperationCompleted
            End If
            ' The async form keeps the ProgramCode, SerialKey order.
            Me.InvokeAsync("GetSatelliteSerialKey", New Object() {ProgramCode, SerialKey}, Me.GetSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSatelliteSerialKeyCompleted(Me, New GetSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Long
            ' ProjectId is a Decimal here while most other operations take an Integer, so an
            ' Integer id passed in widens to Decimal. The reply is a Long.
            Dim results() As Object = Me.Invoke("RegisterSatellite", New Object() {ProjectId, ProgramCode})
            ' CType converts the boxed reply to Long; a Nothing reply would give 0.
            Return CType(results(0),Long)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.RegisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.RegisterSatelliteOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteOperationCompleted = AddressOf Me.OnRegisterSatelliteOperationCompleted
            End If
            ' The async form boxes the Decimal id and ProgramCode in the same order.
            Me.InvokeAsync("RegisterSatellite", New Object() {ProjectId, ProgramCode}, Me.RegisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteCompleted(Me, New RegisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UnregisterSatellite", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Boolean
            ' Same Decimal id and ProgramCode pair as RegisterSatellite, but this returns a
            ' Boolean.
            Dim results() As Object = Me.Invoke("UnregisterSatellite", New Object() {ProjectId, ProgramCode})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String)
            Me.UnregisterSatelliteAsync(ProjectId, ProgramCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnregisterSatelliteAsync(ByVal ProjectId As Decimal, ByVal ProgramCode As String, ByVal userState As Object)
            If (Me.UnregisterSatelliteOperationCompleted Is Nothing) Then
                Me.UnregisterSatelliteOperationCompleted = AddressOf Me.OnUnregisterSatelliteOperationCompleted
            End If
            ' Async unregister; the outcome is read from UnregisterSatelliteCompleted.
            Me.InvokeAsync("UnregisterSatellite", New Object() {ProjectId, ProgramCode}, Me.UnregisterSatelliteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnregisterSatelliteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnregisterSatelliteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UnregisterSatelliteCompleted(Me, New UnregisterSatelliteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SatelliteSerialIsValidForRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SatelliteSerialIsValidForRegister(ByVal ProgramCode As String, ByVal SerialKey As String) As String
            ' Returns a String rather than a Boolean, so what counts as valid is expressed in text
            ' chosen by the service.
            Dim results() As Object = Me.Invoke("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.SatelliteSerialIsValidForRegisterAsync(ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SatelliteSerialIsValidForRegisterAsync(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.SatelliteSerialIsValidForRegisterOperationCompleted Is Nothing) Then
                Me.SatelliteSerialIsValidForRegisterOperationCompleted = AddressOf Me.OnSatelliteSerialIsValidForRegisterOperationCompleted
            End If
            ' ProgramCode, then SerialKey, matching the blocking form.
            Me.InvokeAsync("SatelliteSerialIsValidForRegister", New Object() {ProgramCode, SerialKey}, Me.SatelliteSerialIsValidForRegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnSatelliteSerialIsValidForRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.SatelliteSerialIsValidForRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SatelliteSerialIsValidForRegisterCompleted(Me, New SatelliteSerialIsValidForRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterSatelliteSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            ' ProjectId is an Integer here, unlike the Decimal in RegisterSatellite. Three values
            ' are sent: ProjectId, ProgramCode, SerialKey.
            Dim results() As Object = Me.Invoke("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String)
            Me.RegisterSatelliteSerialKeyAsync(ProjectId, ProgramCode, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterSatelliteSerialKeyAsync(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.RegisterSatelliteSerialKeyOperationCompleted Is Nothing) Then
                Me.RegisterSatelliteSerialKeyOperationCompleted = AddressOf Me.OnRegisterSatelliteSerialKeyOperationCompleted
            End If
            ' Keeps the three values in the same order as the blocking form.
            Me.InvokeAsync("RegisterSatelliteSerialKey", New Object() {ProjectId, ProgramCode, SerialKey}, Me.RegisterSatelliteSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterSatelliteSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterSatelliteSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterSatelliteSerialKeyCompleted(Me, New RegisterSatelliteSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProjectSerialKey", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProjectSerialKey(ByVal ProjectId As Integer) As CLS_SatelliteSerialKeyInfo()
            ' Returns an array of CLS_SatelliteSerialKeyInfo, the plural form of
            ' GetSatelliteSerialKey's single result.
            Dim results() As Object = Me.Invoke("GetProjectSerialKey", New Object() {ProjectId})
            ' As with GetProjects, the array may be Nothing as well as empty.
            Return CType(results(0),CLS_SatelliteSerialKeyInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer)
            Me.GetProjectSerialKeyAsync(ProjectId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProjectSerialKeyAsync(ByVal ProjectId As Integer, ByVal userState As Object)
            If (Me.GetProjectSerialKeyOperationCompleted Is Nothing) Then
                Me.GetProjectSerialKeyOperationCompleted = AddressOf Me.OnGetProjectSerialKeyOperationCompleted
            End If
            ' Async form of the per-project key listing.
            Me.InvokeAsync("GetProjectSerialKey", New Object() {ProjectId}, Me.GetProjectSerialKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProjectSerialKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProjectSerialKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProjectSerialKeyCompleted(Me, New GetProjectSerialKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTrainingSatellites", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTrainingSatellites() As CLS_SatelliteInfo()
            ' No parameters; the list is chosen entirely by the server.
            Dim results() As Object = Me.Invoke("GetTrainingSatellites", New Object(-1) {})
            ' The reply casts to a CLS_SatelliteInfo array, which is a different element type from
            ' the serial key lists above.
            Return CType(results(0),CLS_SatelliteInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTrainingSatellitesAsync()
            Me.GetTrainingSatellitesAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTrainingSatellitesAsync(ByVal userState As Object)
            If (Me.GetTrainingSatellitesOperationCompleted Is Nothing) Then
                Me.GetTrainingSatellitesOperationCompleted = AddressOf Me.OnGetTrainingSatellitesOperationCompleted
            End If
            ' An empty argument array, as in the blocking form.
            Me.InvokeAsync("GetTrainingSatellites", New Object(-1) {}, Me.GetTrainingSatellitesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTrainingSatellitesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTrainingSatellitesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTrainingSatellitesCompleted(Me, New GetTrainingSatellitesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateTrainingProject", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
            ' TrainingProjectId comes first, then SerialKey; the Integer reply is returned as
            ' sent.
            Dim results() As Object = Me.Invoke("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey})
            ' A Nothing reply would convert to 0 through CType.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String)
            Me.CreateTrainingProjectAsync(TrainingProjectId, SerialKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateTrainingProjectAsync(ByVal TrainingProjectId As Integer, ByVal SerialKey As String, ByVal userState As Object)
            If (Me.CreateTrainingProjectOperationCompleted Is Nothing) Then
                Me.CreateTrainingProjectOperationCompleted = AddressOf Me.OnCreateTrainingProjectOperationCompleted
            End If
            ' Async form with the same two arguments in the same order.
            Me.InvokeAsync("CreateTrainingProject", New Object() {TrainingProjectId, SerialKey}, Me.CreateTrainingProjectOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTrainingProjectOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateTrainingProjectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This is the last operation handler; like every one above, it raises its event
                ' only when a handler is attached.
                RaiseEvent CreateTrainingProjectCompleted(Me, New CreateTrainingProjectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base method, and this body only forwards to it. The userState
            ' given here is matched against the one passed to an Async overload to pick the call
            ' to cancel.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing, or a string that is the String.Empty instance (Is compares references),
            ' counts as not local before System.Uri is tried.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri needs an absolute URI here. A relative or malformed string throws
            ' UriFormatException, which propagates to the constructor or the Url setter that
            ' called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port gives the scheme's default port when none is written (80 for http, 443 for
            ' https). Both are below 1024, so such URLs are never treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host or port, including remote hosts on high ports, is treated as not
            ' local.
            Return false
        End Function
    End Class
    
End Namespace
