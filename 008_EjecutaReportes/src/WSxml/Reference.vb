' Acts as a SOAP client for a remote service that exposes six operations: JuntaTrozosXML,
' EscribeXML, EscribeXMLTemp, ExisteRPT, BorraXMLTemp and GetTemp. Each operation can be called in
' three ways: as a blocking call through Invoke, as a Begin/End pair over BeginInvoke and
' EndInvoke, or through an event-based Async overload. In the event-based path, completion goes
' through a cached SendOrPostCallback to a private On…Completed handler, which wraps the reply in
' that operation's AsyncCompletedEventArgs subclass and raises the matching event. The Url and
' UseDefaultCredentials properties share one flag, so default credentials follow the endpoint
' between a local high-port host and other hosts until the caller sets them directly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSxml
    
    ''' <summary>
    ''' The binding name and namespace declared here are the ones each SOAP action below is
    ''' qualified with, so they must match the service description. DebuggerStepThrough makes the
    ''' debugger step over every member of the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServicioEscribeXMLSoap", [Namespace]:="http://tempuri.org/WS_EscribeXML/Service1")>  _
    Public Class ServicioEscribeXML
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate is kept per operation. It is created on the first Async call and
        ''' then reused, so repeated calls do not allocate a new delegate each time.
        ''' </summary>
        Private JuntaTrozosXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EscribeXMLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EscribeXMLTempOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ExisteRPTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BorraXMLTempOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTempOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether default credentials count as chosen by the caller. The Url setter only
        ''' switches credentials off automatically while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint comes from application settings, and the assignment runs through the
        ''' shadowed Url setter below rather than the base property.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.ReportesX_WSxml_ServicioEscribeXML
            ' For a localhost endpoint on port 1024 or higher, default credentials are switched
            ' on. The shadowed setter on the next line marks the flag True, so the following line
            ' must come after it to reset the flag to False. Without that reset, a later move to a
            ' remote Url would keep the credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the flag is True from the start, so the Url setter never
                ' clears credentials unless the caller changes this behaviour.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust credentials that were
        ''' switched on automatically in the constructor.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the flag is False,
                ' and the new address is not local. For example, moving from localhost on port
                ' 8080 to another host clears the credentials, while moving from localhost 8080 to
                ' localhost 9090 leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, which leaves the flag False, so the
                    ' credentials stay under automatic control afterwards.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored after the check, because the check has to read the old
                ' address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, including False, marks the credentials as the caller's choice, and
        ''' from then on the Url setter leaves them alone.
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
        ''' Each event is raised from that operation's private completion handler once an Async call
        ''' finishes, fails or is cancelled. The event args carry the userState passed to the call.
        ''' </summary>
        Public Event JuntaTrozosXMLCompleted As JuntaTrozosXMLCompletedEventHandler
        
        Public Event EscribeXMLCompleted As EscribeXMLCompletedEventHandler
        
        Public Event EscribeXMLTempCompleted As EscribeXMLTempCompletedEventHandler
        
        Public Event ExisteRPTCompleted As ExisteRPTCompletedEventHandler
        
        Public Event BorraXMLTempCompleted As BorraXMLTempCompletedEventHandler
        
        Public Event GetTempCompleted As GetTempCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped binding. The action string and the request and response
        ''' namespaces must match what the service expects, or the server will not route the message
        ''' to this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/JuntaTrozosXML", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function JuntaTrozosXML(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String) As Boolean
            ' Invoke serializes the array elements as the SOAP parameters in the order given, so
            ' the order must match the service signature. A SOAP fault surfaces here as a
            ' SoapException.
            Dim results() As Object = Me.Invoke("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp})
            ' The reply array holds the return value at index 0. It is unboxed to Boolean, which
            ' fails if the service sends back another type.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the call without blocking. The returned IAsyncResult must later be passed to
        ''' EndJuntaTrozosXML to obtain the value or the error.
        ''' </summary>
        Public Function BeginJuntaTrozosXML(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke blocks until the call completes and rethrows any exception the call raised, so
        ''' errors from the Begin path appear here.
        ''' </summary>
        Public Function EndJuntaTrozosXML(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the completion event cannot
        ''' tell such calls apart from one another.
        ''' </summary>
        Public Overloads Sub JuntaTrozosXMLAsync(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String)
            Me.JuntaTrozosXMLAsync(Nombre, NombreOriginal, NombreArchTemp, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState travels with the call and comes back in the completion event args. It is
        ''' also the key CancelAsync uses to find the call.
        ''' </summary>
        Public Overloads Sub JuntaTrozosXMLAsync(ByVal Nombre As String, ByVal NombreOriginal As String, ByVal NombreArchTemp As String, ByVal userState As Object)
            If (Me.JuntaTrozosXMLOperationCompleted Is Nothing) Then
                Me.JuntaTrozosXMLOperationCompleted = AddressOf Me.OnJuntaTrozosXMLOperationCompleted
            End If
            ' InvokeAsync runs the request in the background and posts the cached delegate when
            ' the call ends.
            Me.InvokeAsync("JuntaTrozosXML", New Object() {Nombre, NombreOriginal, NombreArchTemp}, Me.JuntaTrozosXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that InvokeAsync passes as a plain Object.
        ''' </summary>
        Private Sub OnJuntaTrozosXMLOperationCompleted(ByVal arg As Object)
            ' JuntaTrozosXMLCompletedEvent is the backing field Visual Basic creates for the
            ' event. When no handler is attached, nothing is built or raised.
            If (Not (Me.JuntaTrozosXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args, whose
                ' Result property rethrows the error instead of returning a value.
                RaiseEvent JuntaTrozosXMLCompleted(Me, New JuntaTrozosXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding settings as the other operations, with this operation's own action name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/EscribeXML", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EscribeXML(ByVal DS As System.Data.DataSet, ByVal Nombre As String) As Boolean
            ' The DataSet is sent as the first parameter and Nombre as the second, matching the
            ' service's parameter order.
            Dim results() As Object = Me.Invoke("EscribeXML", New Object() {DS, Nombre})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin half of the asynchronous pair. The result is read later by EndEscribeXML.
        ''' </summary>
        Public Function BeginEscribeXML(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EscribeXML", New Object() {DS, Nombre}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows any failure of the call started by BeginEscribeXML and otherwise unboxes the
        ''' Boolean reply.
        ''' </summary>
        Public Function EndEscribeXML(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub EscribeXMLAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String)
            Me.EscribeXMLAsync(DS, Nombre, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use, then starts the call with the caller's
        ''' userState.
        ''' </summary>
        Public Overloads Sub EscribeXMLAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal userState As Object)
            If (Me.EscribeXMLOperationCompleted Is Nothing) Then
                Me.EscribeXMLOperationCompleted = AddressOf Me.OnEscribeXMLOperationCompleted
            End If
            Me.InvokeAsync("EscribeXML", New Object() {DS, Nombre}, Me.EscribeXMLOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises EscribeXMLCompleted only when a handler is attached, wrapping the reply in
        ''' EscribeXMLCompletedEventArgs.
        ''' </summary>
        Private Sub OnEscribeXMLOperationCompleted(ByVal arg As Object)
            If (Not (Me.EscribeXMLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EscribeXMLCompleted(Me, New EscribeXMLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three parameters; Temp is passed after the DataSet and Nombre.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/EscribeXMLTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EscribeXMLTemp(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String) As Boolean
            ' The argument order DS, Nombre, Temp must stay aligned with the service method,
            ' because the arguments are serialized by position.
            Dim results() As Object = Me.Invoke("EscribeXMLTemp", New Object() {DS, Nombre, Temp})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin half of EscribeXMLTemp. The same three arguments are sent in the same order as in
        ''' the blocking call.
        ''' </summary>
        Public Function BeginEscribeXMLTemp(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("EscribeXMLTemp", New Object() {DS, Nombre, Temp}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call started by BeginEscribeXMLTemp and returns its Boolean result, or
        ''' rethrows its error.
        ''' </summary>
        Public Function EndEscribeXMLTemp(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub EscribeXMLTempAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String)
            Me.EscribeXMLTempAsync(DS, Nombre, Temp, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async variant. Completion arrives through OnEscribeXMLTempOperationCompleted.
        ''' </summary>
        Public Overloads Sub EscribeXMLTempAsync(ByVal DS As System.Data.DataSet, ByVal Nombre As String, ByVal Temp As String, ByVal userState As Object)
            If (Me.EscribeXMLTempOperationCompleted Is Nothing) Then
                Me.EscribeXMLTempOperationCompleted = AddressOf Me.OnEscribeXMLTempOperationCompleted
            End If
            Me.InvokeAsync("EscribeXMLTemp", New Object() {DS, Nombre, Temp}, Me.EscribeXMLTempOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Builds EscribeXMLTempCompletedEventArgs from the invoke results only when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnEscribeXMLTempOperationCompleted(ByVal arg As Object)
            If (Not (Me.EscribeXMLTempCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EscribeXMLTempCompleted(Me, New EscribeXMLTempCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-parameter operation returning a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/ExisteRPT", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExisteRPT(ByVal Nombre As String) As Boolean
            ' Nombre is the only element of the argument array.
            Dim results() As Object = Me.Invoke("ExisteRPT", New Object() {Nombre})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin half of ExisteRPT. Pair it with EndExisteRPT.
        ''' </summary>
        Public Function BeginExisteRPT(ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExisteRPT", New Object() {Nombre}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unboxes the Boolean reply from index 0, or rethrows the error of the call.
        ''' </summary>
        Public Function EndExisteRPT(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ExisteRPTAsync(ByVal Nombre As String)
            Me.ExisteRPTAsync(Nombre, Nothing)
        End Sub
        
        ''' <summary>
        ''' Registers the completion delegate once, then starts the call in the background.
        ''' </summary>
        Public Overloads Sub ExisteRPTAsync(ByVal Nombre As String, ByVal userState As Object)
            If (Me.ExisteRPTOperationCompleted Is Nothing) Then
                Me.ExisteRPTOperationCompleted = AddressOf Me.OnExisteRPTOperationCompleted
            End If
            Me.InvokeAsync("ExisteRPT", New Object() {Nombre}, Me.ExisteRPTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ExisteRPTCompleted with typed args only when a handler is attached.
        ''' </summary>
        Private Sub OnExisteRPTOperationCompleted(ByVal arg As Object)
            If (Not (Me.ExisteRPTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ExisteRPTCompleted(Me, New ExisteRPTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-parameter operation returning a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/BorraXMLTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BorraXMLTemp(ByVal Nombre As String, ByVal Temp As String) As Boolean
            ' Nombre goes first and Temp second, in the order the service expects.
            Dim results() As Object = Me.Invoke("BorraXMLTemp", New Object() {Nombre, Temp})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin half of BorraXMLTemp. Pair it with EndBorraXMLTemp.
        ''' </summary>
        Public Function BeginBorraXMLTemp(ByVal Nombre As String, ByVal Temp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BorraXMLTemp", New Object() {Nombre, Temp}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean reply of the started call, or rethrows its error.
        ''' </summary>
        Public Function EndBorraXMLTemp(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub BorraXMLTempAsync(ByVal Nombre As String, ByVal Temp As String)
            Me.BorraXMLTempAsync(Nombre, Temp, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async variant. It reuses a single cached delegate across calls.
        ''' </summary>
        Public Overloads Sub BorraXMLTempAsync(ByVal Nombre As String, ByVal Temp As String, ByVal userState As Object)
            If (Me.BorraXMLTempOperationCompleted Is Nothing) Then
                Me.BorraXMLTempOperationCompleted = AddressOf Me.OnBorraXMLTempOperationCompleted
            End If
            Me.InvokeAsync("BorraXMLTemp", New Object() {Nombre, Temp}, Me.BorraXMLTempOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the outcome in BorraXMLTempCompletedEventArgs and raises the event only when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OnBorraXMLTempOperationCompleted(ByVal arg As Object)
            If (Not (Me.BorraXMLTempCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BorraXMLTempCompleted(Me, New BorraXMLTempCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here whose reply is a String rather than a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WS_EscribeXML/Service1/GetTemp", RequestNamespace:="http://tempuri.org/WS_EscribeXML/Service1", ResponseNamespace:="http://tempuri.org/WS_EscribeXML/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTemp(ByVal Nombre As String) As String
            Dim results() As Object = Me.Invoke("GetTemp", New Object() {Nombre})
            ' The reply is cast to String, so a missing or nil value in the reply comes back as
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin half of GetTemp. Pair it with EndGetTemp.
        ''' </summary>
        Public Function BeginGetTemp(ByVal Nombre As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemp", New Object() {Nombre}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String reply of the started call, or rethrows its error.
        ''' </summary>
        Public Function EndGetTemp(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetTempAsync(ByVal Nombre As String)
            Me.GetTempAsync(Nombre, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async variant. Its result is read from GetTempCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub GetTempAsync(ByVal Nombre As String, ByVal userState As Object)
            If (Me.GetTempOperationCompleted Is Nothing) Then
                Me.GetTempOperationCompleted = AddressOf Me.OnGetTempOperationCompleted
            End If
            Me.InvokeAsync("GetTemp", New Object() {Nombre}, Me.GetTempOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetTempCompleted with typed args only when a handler is attached.
        ''' </summary>
        Private Sub OnGetTempOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTempCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTempCompleted(Me, New GetTempCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels a pending Async call started with this same
        ''' userState. That call's completion event then reports Cancelled, and reading its Result
        ''' throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the host is localhost, compared case-insensitively, and the port
        ''' is 1024 or higher. For example, LOCALHOST on port 8080 gives True, while localhost on
        ''' port 80 gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty address counts as not local and returns before the Uri is parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw, and the exception
            ' surfaces from the Url setter or from the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous JuntaTrozosXML call to event handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class JuntaTrozosXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw reply array from the invoke. Index 0 holds the return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these args. The base class stores the error, the
        ''' cancel flag and the userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws when the call was cancelled or failed, so handlers
        ''' should check Cancelled and Error before reading the result.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous EscribeXML call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EscribeXMLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the reply array alongside the base fields for the error, the cancel flag and the
        ''' userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws for a cancelled or failed call, and otherwise unboxes the Boolean reply.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous EscribeXMLTemp call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class EscribeXMLTempCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The guard call comes first, so a failed call never reaches the unboxing of index 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous ExisteRPT call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExisteRPTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws for a cancelled or failed call, and otherwise returns the Boolean at index 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous BorraXMLTemp call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class BorraXMLTempCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws for a cancelled or failed call, and otherwise returns the Boolean at index 0.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous GetTemp call. Its Result is a String.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetTempCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws for a cancelled or failed call, and otherwise returns the String at index 0,
        ''' which may be Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for EscribeXMLCompleted. The sender is the client instance that raised the
    ''' event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub EscribeXMLCompletedEventHandler(ByVal sender As Object, ByVal e As EscribeXMLCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for BorraXMLTempCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub BorraXMLTempCompletedEventHandler(ByVal sender As Object, ByVal e As BorraXMLTempCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for JuntaTrozosXMLCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub JuntaTrozosXMLCompletedEventHandler(ByVal sender As Object, ByVal e As JuntaTrozosXMLCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for EscribeXMLTempCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub EscribeXMLTempCompletedEventHandler(ByVal sender As Object, ByVal e As EscribeXMLTempCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for ExisteRPTCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub ExisteRPTCompletedEventHandler(ByVal sender As Object, ByVal e As ExisteRPTCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetTempCompleted. Its args expose a String result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetTempCompletedEventHandler(ByVal sender As Object, ByVal e As GetTempCompletedEventArgs)
    
End Namespace
