' Loads a plugin .dll either into the current application domain or into a separate AppDomain that
' can be unloaded, then finds a class named CLS_Execute in it and calls its ExecuteOption method
' by reflection. The manager holds the domain, a proxy and the file info. The nested proxy derives
' from MarshalByRefObject, so calls the manager makes on it run in whichever domain holds the
' assembly. Callers load first, may call VerifyRequirements to check the plugin contract early,
' then call ExecuteOption. UnloadAssembly or Dispose tears the separate domain down.
Namespace BusinessLayer
Public Class CLS_AssemblyManager
    Implements IDisposable

    ''' <summary>
    ''' Set only by the two-argument LoadAssembly. It stays Nothing when the assembly was loaded
    ''' into the current domain, so UnloadAssembly then does nothing.
    ''' </summary>
    Private m_AppDomain As AppDomain = Nothing
    Private m_AssemblyProxy As CLS_AssemblyProxy = Nothing
    Private m_AssemblyFileInfo As IO.FileInfo = Nothing
#Region "Propiedades"
    Public ReadOnly Property AssemblyIsLoaded As Boolean
        Get
            Return Not (m_AssemblyProxy Is Nothing)
        End Get
    End Property
    Public ReadOnly Property AssemblyFileInfo As IO.FileInfo
        Get
            Return m_AssemblyFileInfo
        End Get
    End Property
#End Region

#Region "Métodos"
    Public Sub LoadAssembly(AssemblyPath As String)
        ' The path is validated before any proxy is created, so a bad path leaves the current
        ' fields untouched.
        Dim FInfo = CLS_AssemblyProxy.VerifyAssemblyPath(AssemblyPath)
        ' Created with New, so the proxy and the assembly it loads live in the current domain.
        m_AssemblyProxy = New CLS_AssemblyProxy
        m_AssemblyProxy.LoadAssembly(FInfo.FullName)
        m_AssemblyFileInfo = FInfo
    End Sub
    Public Sub LoadAssembly(NewDomainName As String, AssemblyPath As String)
        Try
            Dim FInfo = CLS_AssemblyProxy.VerifyAssemblyPath(AssemblyPath)
            Dim DomainName = NewDomainName
            ' When no domain name is given, it comes from the file name without extension, passed
            ' through Funciones.RemoveSpecialCharacters. For example, "C:\Plug\My Plugin.dll"
            ' gives that function "My Plugin".
            If String.IsNullOrWhiteSpace(DomainName) Then DomainName = Funciones.RemoveSpecialCharacters(IO.Path.GetFileNameWithoutExtension(FInfo.Name))
            ' The new domain probes the host's base directory and reuses the host's configuration
            ' file, so dependencies and settings resolve as they do for the host.
            Dim Setup As New AppDomainSetup With {
                .ApplicationName = DomainName,
                .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory,
                .DisallowBindingRedirects = False,
                .DisallowCodeDownload = True,
                .ConfigurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            }
            Dim Ev As New Security.Policy.Evidence(AppDomain.CurrentDomain.Evidence)
            m_AppDomain = AppDomain.CreateDomain(DomainName, Ev, Setup)
            ' Instantiates the proxy inside the new domain from this same assembly and receives a
            ' reference to it. The proxy's methods then run there, so plugin types load into that
            ' domain rather than the host's.
            m_AssemblyProxy = TryCast(m_AppDomain.CreateInstanceAndUnwrap(Reflection.Assembly.GetExecutingAssembly.FullName, GetType(CLS_AssemblyProxy).FullName), CLS_AssemblyProxy)
            m_AssemblyProxy.LoadAssembly(FInfo.FullName)
            m_AssemblyFileInfo = FInfo
        Catch ex As Exception
            ' Prefixes the message with the method name, for example "LoadAssembly: No existe el
            ' archivo ...". The original exception is not attached as inner exception.
            Throw New Exception($"LoadAssembly: {ex.Message}")
        End Try
    End Sub
    Public Sub UnloadAssembly()
        Try
            If Not m_AppDomain Is Nothing Then
                ' Unloading the domain releases the plugin. Resetting the fields makes
                ' AssemblyIsLoaded False and allows a fresh load.
                AppDomain.Unload(m_AppDomain)
                m_AppDomain = Nothing
                m_AssemblyProxy = Nothing
                m_AssemblyFileInfo = Nothing
            End If
        Catch : End Try
    End Sub
    Public Sub VerifyRequirements()
        Try
            If m_AssemblyProxy Is Nothing Then Throw New Exception("No se encontró el ensamblado (.dll).")
            m_AssemblyProxy.VerifyAssemblyRequirements()
        Catch ex As Exception
            Throw New Exception($"VerifyRequirements: {ex.Message}")
        End Try
    End Sub
    Public Function ExecuteOption(Key As String, Params As String) As Object
        Try
            If m_AssemblyProxy Is Nothing Then Throw New Exception("No se encontró el ensamblado (.dll).")
            ' With a separate domain, the returned object crosses the domain boundary, so it must
            ' be serializable or a MarshalByRefObject.
            Return m_AssemblyProxy.ExecuteOption(Key, Params)
        Catch ex As Exception
            Throw New Exception($"ExecuteOption: {ex.Message}")
        End Try
    End Function
#End Region

    Private Class CLS_AssemblyProxy
        Inherits MarshalByRefObject

        Private m_LoadedAssembly As Reflection.Assembly = Nothing

        Public Sub LoadAssembly(AssemblyPath As String)
            Dim FInfo = VerifyAssemblyPath(AssemblyPath)
            ' BaseDirectory ends with a backslash, hence the appended "\". A dll in the host's
            ' base directory is loaded by name; any other location is loaded from its full path.
            ' The comparison is case-sensitive.
            If String.Equals(FInfo.DirectoryName & "\", AppDomain.CurrentDomain.BaseDirectory) Then
                m_LoadedAssembly = Reflection.Assembly.Load(IO.Path.GetFileNameWithoutExtension(FInfo.Name))
            Else
                m_LoadedAssembly = Reflection.Assembly.LoadFrom(FInfo.FullName)
            End If
        End Sub
        Private Function GetClsExecuteType() As Type
            Try
                If m_LoadedAssembly Is Nothing Then Throw New Exception("No se encontró el ensamblado (.dll).")
                ' Matches on the simple type name, ignoring case and namespace. If several types
                ' match, the first one returned is used.
                Dim ClsExecuteType = m_LoadedAssembly.DefinedTypes.Where(Function(x) x.Name.Equals("CLS_Execute", StringComparison.OrdinalIgnoreCase)).ToArray()
                If ClsExecuteType.Length <= 0 Then
                    Throw New Exception($"No existe la clase [CLS_Execute] en el ensamblado ""{m_LoadedAssembly.Location}"".")
                End If
                Return ClsExecuteType(0)
            Catch ex As Reflection.ReflectionTypeLoadException
                If ex.LoaderExceptions IsNot Nothing AndAlso ex.LoaderExceptions.Length > 0 Then
                    Dim ErrMsg As New System.Text.StringBuilder
                    With ErrMsg
                        .AppendLine("No se pueden cargar uno o varios tipos requeridos.")
                        For Each Except In ex.LoaderExceptions
                            ' Each loader message is added only if the text built so far does not
                            ' already contain it, so repeated messages appear once.
                            If Not .ToString.Contains(Except.Message) Then .AppendLine(Except.Message)
                        Next
                    End With
                    Throw New Exception(ErrMsg.ToString, ex)
                Else
                    Throw ex
                End If
            End Try
        End Function
        Private Function GetDefaultMethodInfo(ExecuteType As Type) As Reflection.MethodInfo
            ' Finds public methods by name only. An overloaded ExecuteOption makes this call throw
            ' AmbiguousMatchException.
            Dim ExecuteMethodInfo = ExecuteType.GetMethod("ExecuteOption")
            If ExecuteMethodInfo Is Nothing Then
                Throw New Exception($"No existe la función [ExecuteOption] en la clase [{ExecuteType.Name}] en el ensamblado ""{m_LoadedAssembly.Location}"".")
            End If
            Dim Params = ExecuteMethodInfo.GetParameters
            ' The required contract is exactly three String parameters: key, arguments and a
            ' folder path.
            If Params.Length <> 3 Then Throw New Exception($"La función [{ExecuteMethodInfo.Name}] debe recibir 3 parámetros " &
                                                            $"[{ExecuteMethodInfo.Name}(String Key, String Args, String Path)] en el ensamblado ""{m_LoadedAssembly.Location}"".")
            If Params(0).ParameterType IsNot GetType(String) Then Throw New Exception($"La función [{ExecuteMethodInfo.Name}] debe recibir " &
                                                                                      $"como primer parámetro una cadena (String) en el ensamblado ""{m_LoadedAssembly.Location}"".")
            If Params(1).ParameterType IsNot GetType(String) Then Throw New Exception($"La función [{ExecuteMethodInfo.Name}] debe recibir " &
                                                                                      $"como segundo parámetro una cadena (String) en el ensamblado ""{m_LoadedAssembly.Location}"".")
            If Params(2).ParameterType IsNot GetType(String) Then Throw New Exception($"La función [{ExecuteMethodInfo.Name}] debe recibir " &
                                                                                      $"como tercer parámetro una cadena (String) en el ensamblado ""{m_LoadedAssembly.Location}"".")
            Return ExecuteMethodInfo
        End Function
        Public Sub VerifyAssemblyRequirements()
            GetDefaultMethodInfo(GetClsExecuteType())
        End Sub
        Public Function ExecuteOption(Key As String, Params As String) As Object

            Dim ClsExecuteType = GetClsExecuteType()
            ' The type and method are looked up again on every call rather than cached.
            Dim ExecuteMethodInfo = GetDefaultMethodInfo(ClsExecuteType)

            Dim Info As Reflection.ConstructorInfo = ClsExecuteType.GetConstructor(Type.EmptyTypes)
            ' A new CLS_Execute instance is built for every call, using its public parameterless
            ' constructor, so instance fields do not carry over between calls.
            Dim Objeto = Info.Invoke(New Object() {})

            ' The third argument is the folder that contains the loaded plugin file.
            Return ExecuteMethodInfo.Invoke(Objeto, New Object() {Key, Params, IO.Path.GetDirectoryName(m_LoadedAssembly.Location)})

        End Function
        Public Shared Function VerifyAssemblyPath(AssemblyPath As String) As IO.FileInfo
            If String.IsNullOrWhiteSpace(AssemblyPath) Then Throw New Exception("No se recibió la ruta del ensablado (.dll).")
            Dim FInfo As New IO.FileInfo(AssemblyPath)
            ' A path with no extension gets ".dll" appended, so "C:\Plug\Tool" becomes
            ' "C:\Plug\Tool.dll". The extension check ignores case, and existence is checked last.
            If String.IsNullOrWhiteSpace(FInfo.Extension) Then FInfo = New IO.FileInfo(AssemblyPath & ".dll")
            If FInfo.Extension.ToLower <> ".dll" Then Throw New Exception("El archivo seleccionado no es un ensamblado (.dll).")
            If Not FInfo.Exists Then Throw New Exception($"No existe el archivo ""{FInfo.FullName}"".")
            Return FInfo
        End Function

    End Class

    ''' <summary>
    ''' The unload runs only through an explicit Dispose call, since no finalizer is declared. Later
    ''' calls are ignored once disposedValue is set.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                UnloadAssembly()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
End Namespace
