' Wraps a SOAP web service for a WinForms client. Service sends each request with an AuthSoapHd
' credentials header and returns CLS_ProductoInfo, CLS_InstalacionInfo and CLS_VersionBoletinInfo
' objects that XmlSerializer builds from the response. Every remote operation has three entry
' points: a blocking function that calls Invoke and casts element 0 of the results, an XxxAsync
' overload that passes Nothing as user state, and an XxxAsync overload that starts InvokeAsync
' with a lazily cached completion delegate. That delegate's handler wraps the
' InvokeCompletedEventArgs in a typed XxxCompletedEventArgs and raises the matching event. The Url
' and UseDefaultCredentials properties share one flag that decides whether default credentials are
' dropped when the endpoint moves away from a localhost address.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ProductsService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing field for AuthSoapHdValue; set it before calling any operation, because each
        ''' operation's SoapHeaderAttribute refers to this header by the property name
        ''' "AuthSoapHdValue", so renaming that property breaks the link.
        ''' </summary>
        Private authSoapHdValueField As AuthSoapHd
        
        ''' <summary>
        ''' Completion delegates, one per operation; each stays Nothing until the first async call
        ''' of its operation creates it, and later calls reuse the same instance.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLastProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInstalacionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetHistorialVersionesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen UseDefaultCredentials, or once the constructor sees a
        ''' non-local URL; while it is False, moving Url from a localhost address to any other
        ''' address turns default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Initialises the base SOAP client before any property of it is touched.
            MyBase.New
            ' The address comes from application settings and goes through the shadowed Url
            ' setter, so the localhost credential rule applies from the very first assignment.
            Me.Url = My.MySettings.Default.CHK_NETWinForms_v5_1_ProductsService_Service
            ' Localhost on a port of 1024 or higher gets default credentials automatically, but
            ' they count as implicit so a later Url change can take them away.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs through the shadowed setter, which sets
                ' useDefaultCredentialsSetExplicitly to True; the next line must come after it to
                ' put the flag back to False.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other address is treated as if the caller had already decided, so later Url
                ' changes never alter UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Header object attached to every request; the caller fills in UserName and Password on it
        ''' and assigns it here.
        ''' </summary>
        Public Property AuthSoapHdValue() As AuthSoapHd
            Get
                Return Me.authSoapHdValueField
            End Get
            Set
                Me.authSoapHdValueField = value
            End Set
        End Property
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three checks must hold: the old address is local, the credentials were never
                ' chosen explicitly, and the new address is not local; the old address is read
                ' from MyBase.Url before it is replaced.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase so the change is not recorded as an explicit choice by
                    ' the caller.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows rather than overrides, so code holding this object as a SoapHttpClientProtocol
        ''' sets the base property directly and the flag is not updated.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, True or False, marks the choice as explicit, and from then on
                ' Url changes leave it alone.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductosCompleted As GetProductosCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLastProductsCompleted As GetLastProductsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetInstalacionCompleted As GetInstalacionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetHistorialVersionesCompleted As GetHistorialVersionesCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Blocking call with an empty argument array; the reply body is read back as an object
            ' array whose element 0 is the operation's return value.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' A missing or nil return element comes back as Nothing, and CType passes Nothing
            ' through unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' Passes Nothing as user state, so this call cannot be told apart from other calls
            ' that also pass no state.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Creates the completion delegate only once and reuses it for every later HelloWorld
            ' async call.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns at once; on completion the base class calls the cached delegate with an
            ' InvokeCompletedEventArgs that carries the results, any error, the cancelled flag and
            ' this userState.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Translates the framework's completion argument into the typed
        ''' HelloWorldCompletedEventArgs handed to subscribers.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing delegate that VB creates for the
            ' event; with no subscriber the result, and any error, is dropped without a trace.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results stay unread here; the error or cancellation only surfaces when a handler
                ' reads Result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductos", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductos(ByVal licencia As String, ByVal proyecto As Integer) As CLS_ProductoInfo()
            ' Arguments go in the order licencia, proyecto, matching the operation's parameter
            ' order; reordering this array sends the values under the wrong elements.
            Dim results() As Object = Me.Invoke("GetProductos", New Object() {licencia, proyecto})
            ' Casts the reply to an array of CLS_ProductoInfo; a reply with no items may come back
            ' as Nothing rather than as an empty array, so callers should check for both.
            Return CType(results(0),CLS_ProductoInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductosAsync(ByVal licencia As String, ByVal proyecto As Integer)
            ' Forwards with Nothing as user state.
            Me.GetProductosAsync(licencia, proyecto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductosAsync(ByVal licencia As String, ByVal proyecto As Integer, ByVal userState As Object)
            ' Lazily creates and caches the GetProductos completion delegate.
            If (Me.GetProductosOperationCompleted Is Nothing) Then
                Me.GetProductosOperationCompleted = AddressOf Me.OnGetProductosOperationCompleted
            End If
            ' Sends the same two arguments in the same order as the blocking GetProductos.
            Me.InvokeAsync("GetProductos", New Object() {licencia, proyecto}, Me.GetProductosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductosOperationCompleted(ByVal arg As Object)
            ' With no GetProductosCompleted subscriber, the completed call is ignored.
            If (Not (Me.GetProductosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductosCompleted(Me, New GetProductosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLastProducts", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLastProducts(ByVal licencia As String, ByVal proyecto As Integer) As CLS_ProductoInfo()
            ' Same parameters and result shape as GetProductos, but sent to the GetLastProducts
            ' operation.
            Dim results() As Object = Me.Invoke("GetLastProducts", New Object() {licencia, proyecto})
            Return CType(results(0),CLS_ProductoInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLastProductsAsync(ByVal licencia As String, ByVal proyecto As Integer)
            ' Forwards with Nothing as user state.
            Me.GetLastProductsAsync(licencia, proyecto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLastProductsAsync(ByVal licencia As String, ByVal proyecto As Integer, ByVal userState As Object)
            ' Lazily creates and caches the GetLastProducts completion delegate.
            If (Me.GetLastProductsOperationCompleted Is Nothing) Then
                Me.GetLastProductsOperationCompleted = AddressOf Me.OnGetLastProductsOperationCompleted
            End If
            ' Starts the call and returns at once; the outcome arrives through
            ' OnGetLastProductsOperationCompleted.
            Me.InvokeAsync("GetLastProducts", New Object() {licencia, proyecto}, Me.GetLastProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLastProductsOperationCompleted(ByVal arg As Object)
            ' Raises GetLastProductsCompleted only when at least one handler is attached.
            If (Not (Me.GetLastProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLastProductsCompleted(Me, New GetLastProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInstalacion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInstalacion(ByVal Producto As String, ByVal Version As String) As CLS_InstalacionInfo
            ' Arguments go in the order Producto, Version; the reply is a single
            ' CLS_InstalacionInfo, not an array.
            Dim results() As Object = Me.Invoke("GetInstalacion", New Object() {Producto, Version})
            Return CType(results(0),CLS_InstalacionInfo)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetInstalacionAsync(ByVal Producto As String, ByVal Version As String)
            ' Forwards with Nothing as user state.
            Me.GetInstalacionAsync(Producto, Version, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetInstalacionAsync(ByVal Producto As String, ByVal Version As String, ByVal userState As Object)
            ' Lazily creates and caches the GetInstalacion completion delegate.
            If (Me.GetInstalacionOperationCompleted Is Nothing) Then
                Me.GetInstalacionOperationCompleted = AddressOf Me.OnGetInstalacionOperationCompleted
            End If
            ' Starts the call; the result is read through GetInstalacionCompletedEventArgs.Result.
            Me.InvokeAsync("GetInstalacion", New Object() {Producto, Version}, Me.GetInstalacionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInstalacionOperationCompleted(ByVal arg As Object)
            ' Raises GetInstalacionCompleted only when at least one handler is attached.
            If (Not (Me.GetInstalacionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInstalacionCompleted(Me, New GetInstalacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthSoapHdValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetHistorialVersiones", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHistorialVersiones(ByVal Producto As String, ByVal OldVersion As String, ByVal NewVersion As String) As CLS_VersionBoletinInfo()
            ' Three arguments in the order Producto, OldVersion, NewVersion; swapping the two
            ' version strings sends them under each other's element names.
            Dim results() As Object = Me.Invoke("GetHistorialVersiones", New Object() {Producto, OldVersion, NewVersion})
            ' Casts to an array of CLS_VersionBoletinInfo, which may be Nothing when the reply
            ' holds no entries.
            Return CType(results(0),CLS_VersionBoletinInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetHistorialVersionesAsync(ByVal Producto As String, ByVal OldVersion As String, ByVal NewVersion As String)
            ' Forwards with Nothing as user state.
            Me.GetHistorialVersionesAsync(Producto, OldVersion, NewVersion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetHistorialVersionesAsync(ByVal Producto As String, ByVal OldVersion As String, ByVal NewVersion As String, ByVal userState As Object)
            ' Lazily creates and caches the GetHistorialVersiones completion delegate.
            If (Me.GetHistorialVersionesOperationCompleted Is Nothing) Then
                Me.GetHistorialVersionesOperationCompleted = AddressOf Me.OnGetHistorialVersionesOperationCompleted
            End If
            ' Starts the call and returns at once; the outcome arrives through
            ' OnGetHistorialVersionesOperationCompleted.
            Me.InvokeAsync("GetHistorialVersiones", New Object() {Producto, OldVersion, NewVersion}, Me.GetHistorialVersionesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHistorialVersionesOperationCompleted(ByVal arg As Object)
            ' Raises GetHistorialVersionesCompleted only when at least one handler is attached.
            If (Not (Me.GetHistorialVersionesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHistorialVersionesCompleted(Me, New GetHistorialVersionesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes the request to the base class, which looks for a pending call started with
            ' this same userState; once cancelled, the handler gets Cancelled True and reading
            ' Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty both count as not local and are never parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or badly formed address makes the Uri constructor throw, and the
            ' exception leaves the constructor or the Url setter unhandled.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host comparison ignores case, so LOCALHOST and localhost are treated the same.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Public Class AuthSoapHd
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' User name placed in the SOAP header of every call that carries AuthSoapHdValue.
        ''' </summary>
        Private userNameField As String
        
        ''' <summary>
        ''' Password sent alongside UserName in the same header element.
        ''' </summary>
        Private passwordField As String
        
        ''' <summary>
        ''' Holds any XML attributes on the header element that match no declared member, so they
        ''' are kept when the header is read back instead of being discarded.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        '''<comentarios/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<comentarios/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_VersionBoletinInfo
        
        ''' <summary>
        ''' Version text of one history entry, kept as received with no parsing or ordering.
        ''' </summary>
        Private versionField As String
        
        ''' <summary>
        ''' Date is a value type, so an entry without a date element keeps the default Date value
        ''' rather than Nothing.
        ''' </summary>
        Private fechaField As Date
        
        ''' <summary>
        ''' Text of the note for this version, as received.
        ''' </summary>
        Private boletinField As String
        
        ''' <summary>
        ''' Address of the note, kept as a plain string and not checked as a URI here.
        ''' </summary>
        Private uRLBoletinField As String
        
        '''<comentarios/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Fecha() As Date
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Boletin() As String
            Get
                Return Me.boletinField
            End Get
            Set
                Me.boletinField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property URLBoletin() As String
            Get
                Return Me.uRLBoletinField
            End Get
            Set
                Me.uRLBoletinField = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ReglaInfo
        
        ''' <summary>
        ''' Operator text of a rule, stored as received with no check against a fixed set of values.
        ''' </summary>
        Private operadorField As String
        
        ''' <summary>
        ''' Value the operator is applied to, kept as text whatever its meaning.
        ''' </summary>
        Private valorField As String
        
        ''' <summary>
        ''' Plain Integer; nothing here restricts its range, and an absent element leaves it at 0.
        ''' </summary>
        Private accionField As Integer
        
        ''' <summary>
        ''' Extra data for the rule, kept as one string.
        ''' </summary>
        Private parametrosField As String
        
        '''<comentarios/>
        Public Property Operador() As String
            Get
                Return Me.operadorField
            End Get
            Set
                Me.operadorField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Accion() As Integer
            Get
                Return Me.accionField
            End Get
            Set
                Me.accionField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Parametros() As String
            Get
                Return Me.parametrosField
            End Get
            Set
                Me.parametrosField = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ArchivoInfo
        
        ''' <summary>
        ''' Name of one file of an installation; the pair with versionField describes that file.
        ''' </summary>
        Private nombreField As String
        
        ''' <summary>
        ''' Version of the file, kept as text so comparison rules are left to the caller.
        ''' </summary>
        Private versionField As String
        
        '''<comentarios/>
        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_InstalacionInfo
        
        ''' <summary>
        ''' Product this installation describes, as the service returned it.
        ''' </summary>
        Private productoField As String
        
        Private versionField As String
        
        ''' <summary>
        ''' Value type: when the element is missing it stays at the default Date.
        ''' </summary>
        Private fechaField As Date
        
        ''' <summary>
        ''' Download address as a plain string; no URI check happens here.
        ''' </summary>
        Private uRLDescargaField As String
        
        Private boletinField As String
        
        Private uRLBoletinField As String
        
        ''' <summary>
        ''' Files of the installation; may be Nothing when the reply holds no file entries, so loops
        ''' over it need a guard.
        ''' </summary>
        Private archivosField() As CLS_ArchivoInfo
        
        ''' <summary>
        ''' Rules attached to the installation; like Archivos, it may be Nothing instead of empty.
        ''' </summary>
        Private reglasField() As CLS_ReglaInfo
        
        '''<comentarios/>
        Public Property Producto() As String
            Get
                Return Me.productoField
            End Get
            Set
                Me.productoField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Fecha() As Date
            Get
                Return Me.fechaField
            End Get
            Set
                Me.fechaField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property URLDescarga() As String
            Get
                Return Me.uRLDescargaField
            End Get
            Set
                Me.uRLDescargaField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Boletin() As String
            Get
                Return Me.boletinField
            End Get
            Set
                Me.boletinField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property URLBoletin() As String
            Get
                Return Me.uRLBoletinField
            End Get
            Set
                Me.uRLBoletinField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Archivos() As CLS_ArchivoInfo()
            Get
                Return Me.archivosField
            End Get
            Set
                Me.archivosField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Reglas() As CLS_ReglaInfo()
            Get
                Return Me.reglasField
            End Get
            Set
                Me.reglasField = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CLS_ProductoInfo
        
        ''' <summary>
        ''' Name of a product in the list returned by GetProductos and GetLastProducts.
        ''' </summary>
        Private nombreField As String
        
        Private versionField As String
        
        Private descripcionField As String
        
        Private uRLField As String
        
        ''' <summary>
        ''' Boolean flags default to False when the element is absent from the reply.
        ''' </summary>
        Private automaticoField As Boolean
        
        ''' <summary>
        ''' Read together with CLS_ReglaInfo only by callers; nothing in this class links the two.
        ''' </summary>
        Private aplicarReglasField As Boolean
        
        ''' <summary>
        ''' Executable name as a string; no path is resolved here.
        ''' </summary>
        Private eXEField As String
        
        ''' <summary>
        ''' Image data carried as Base64 text; it is not decoded in this class, so callers must
        ''' convert it to bytes themselves.
        ''' </summary>
        Private imageBase64Field As String
        
        '''<comentarios/>
        Public Property Nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                Me.nombreField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Version() As String
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Descripcion() As String
            Get
                Return Me.descripcionField
            End Get
            Set
                Me.descripcionField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property Automatico() As Boolean
            Get
                Return Me.automaticoField
            End Get
            Set
                Me.automaticoField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property AplicarReglas() As Boolean
            Get
                Return Me.aplicarReglasField
            End Get
            Set
                Me.aplicarReglasField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property EXE() As String
            Get
                Return Me.eXEField
            End Get
            Set
                Me.eXEField = value
            End Set
        End Property
        
        '''<comentarios/>
        Public Property ImageBase64() As String
            Get
                Return Me.imageBase64Field
            End Get
            Set
                Me.imageBase64Field = value
            End Set
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from InvokeCompletedEventArgs, kept as is; element 0 is the operation's
        ''' return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend so that only Service builds these arguments; the error, cancelled flag and user
        ''' state go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comentarios/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, so handlers should check Error
                ' and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call; a nil return comes out as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetProductosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for GetProductos; element 0 holds the product array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comentarios/>
        Public ReadOnly Property Result() As CLS_ProductoInfo()
            Get
                ' Throws when the call failed or was cancelled, the same as for HelloWorld.
                Me.RaiseExceptionIfNecessary
                ' The returned array may be Nothing when the reply listed no products.
                Return CType(Me.results(0),CLS_ProductoInfo())
            End Get
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLastProductsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for GetLastProducts; element 0 holds the product array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comentarios/>
        Public ReadOnly Property Result() As CLS_ProductoInfo()
            Get
                ' Read Error and Cancelled first, because this call throws on either.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CLS_ProductoInfo())
            End Get
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInstalacionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for GetInstalacion; element 0 holds one CLS_InstalacionInfo.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comentarios/>
        Public ReadOnly Property Result() As CLS_InstalacionInfo
            Get
                ' Throws when the call failed or was cancelled, the same as for HelloWorld.
                Me.RaiseExceptionIfNecessary
                ' Returns the single installation object, which may be Nothing if the reply had
                ' none.
                Return CType(Me.results(0),CLS_InstalacionInfo)
            End Get
        End Property
    End Class
    
    '''<comentarios/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetHistorialVersionesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array for GetHistorialVersiones; element 0 holds the version history array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comentarios/>
        Public ReadOnly Property Result() As CLS_VersionBoletinInfo()
            Get
                ' Throws when the call failed or was cancelled, so check Error and Cancelled
                ' before reading Result.
                Me.RaiseExceptionIfNecessary
                ' The history array may be Nothing when the reply holds no entries.
                Return CType(Me.results(0),CLS_VersionBoletinInfo())
            End Get
        End Property
    End Class
End Namespace
