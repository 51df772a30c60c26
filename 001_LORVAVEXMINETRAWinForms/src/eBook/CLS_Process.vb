' Runs the action behind an eBook button. Depending on the button's process type, that action is
' an external executable, an internal Minetra element, or a method in an external DLL.
' ExecuteProcess is the dispatcher. For executables and DLLs it builds a space-separated argument
' string from the button's parameters, the current user's login and password, and the caller's
' values. When a session id is supplied, it first copies every value into session variables under
' a type prefix. Minetra elements get their values either through a new session or through the
' hashtable directly. PerformDllProcess reuses already loaded assemblies from a shared list and
' turns the DLL's return value into an exception on failure.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
Public Class CLS_Process

  ''' <summary>
  ''' Returns True whenever ProcessInfo is not Nothing, including when ProcessType matches no case.
  ''' Failures surface only as exceptions, not as a False result. ParameterValues maps placeholder
  ''' tokens, as they appear in the button's parameter strings, to their values.
  ''' </summary>
  Public Function ExecuteProcess(ByVal ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo, ByVal ParameterValues As Hashtable) As Boolean
    Dim Result As Boolean

    If ProcessInfo IsNot Nothing Then
      With ProcessInfo

        Select Case .ProcessType
          Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.iBtnExe
            ' Fixed tokens are replaced first, so &USR and &PASS become the logged-in user's login
            ' and password before any caller value is applied.
            Dim ExecParameters As String = ProcessInfo.ExeParameters.Trim
            ExecParameters = ExecParameters.Replace("&USR", PROCNASA.GLOBAL.gUsuario.Login)
            ExecParameters = ExecParameters.Replace("&PASS", PROCNASA.GLOBAL.gUsuario.Password)
            If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
              ' Only whole space-separated tokens are looked up as keys. Replace then swaps every
              ' occurrence of a matching token in the string, including occurrences inside longer
              ' tokens.
              Dim params() As String = ExecParameters.Split(" ")
              For Each param As String In params
                If Not String.IsNullOrEmpty(param) AndAlso ParameterValues.ContainsKey(param) Then
                  ExecParameters = ExecParameters.Replace(param, ParameterValues.Item(param).ToString.Trim)
                End If
              Next
            End If

            '--- Obtener los datos de sesión
            If ParameterValues IsNot Nothing AndAlso ParameterValues.ContainsKey("&SESSIONID") Then

              ' The value is converted to Integer implicitly, so a non-numeric &SESSIONID entry
              ' throws here.
              Dim sessionId As Integer = ParameterValues.Item("&SESSIONID")
              Dim mSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(sessionId)
              If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                For I As Integer = 0 To ParameterValues.Count - 1
                  ' Every entry, &SESSIONID included, is stored as a session variable named "EXE."
                  ' plus its key. For example, key "&CLIENTE" becomes "EXE.&CLIENTE". The launched
                  ' program can then read the values from the session instead of its command line.
                  mSession.putVar(String.Format("{0}{1}", "EXE.", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
                Next
              End If

              ' With a session, the arguments substituted above are discarded. The new line is
              ' login, password, the third space-separated token of the raw ExeParameters, and the
              ' session id. ExeParameters must therefore have at least three tokens, or
              ' tmpStart(2) throws.
              Dim tmpStart() As String = ProcessInfo.ExeParameters.Split(" ")
              ExecParameters = PROCNASA.GLOBAL.gUsuario.Login & " " & PROCNASA.GLOBAL.gUsuario.Password & " " & tmpStart(2).ToString.Trim & " " & sessionId
            End If

            Dim mProcessInfo As New ProcessStartInfo(ProcessInfo.ExeFullPath, ExecParameters)
            ' InStrRev gives the 1-based position of the last backslash, so the substring keeps
            ' the trailing backslash. For example, "C:\apps\tool.exe" gives position 8 and the
            ' directory "C:\apps\". With no backslash the position is 0 and the directory is
            ' empty.
            Dim directorio As String = ProcessInfo.ExeFullPath.Substring(0, InStrRev(ProcessInfo.ExeFullPath, "\"))
            mProcessInfo.WorkingDirectory = directorio
            Dim mProcess As New Process With {.StartInfo = mProcessInfo}
            mProcess.Start()

            ' Blocks the calling thread until the external program exits, so the button action
            ' completes only after the program has finished.
            mProcess.WaitForExit()
            mProcess.Dispose()

          Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.iBtnMinetra
            ' A single element object serves every Minetra option type below. Each case calls the
            ' Execute method that matches the element kind.
            Dim ParentElement As New CLS_eBookElement

            Select Case ProcessInfo.MinetraOptionType
              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Subconjunto

                Dim sessionId As Integer = 0
                ' A new session object supplies a fresh session id. The subset execution reads its
                ' inputs from that session rather than from the hashtable.
                Dim NewSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS

                sessionId = NewSession.getSessionId

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                  For I As Integer = 0 To ParameterValues.Count - 1
                    ' This prefix uses a format with an explicit dot. Each key is stored as
                    ' "SUBSET." plus the key, matching the dotted prefixes of the other cases.
                    NewSession.putVar(String.Format("{0}.{1}", "SUBSET", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
                  Next
                End If


                ParentElement.ExecuteSubSet(ProcessInfo.OptionTypeId, sessionId, False)

                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Reporte

                Dim sessionId As Integer = 0
                Dim NewSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS

                sessionId = NewSession.getSessionId

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                  For I As Integer = 0 To ParameterValues.Count - 1
                    ' Report inputs go into the new session under "REPORTE." plus the key.
                    ' ExecuteReport receives only the option id and that session id.
                    NewSession.putVar(String.Format("{0}{1}", "REPORTE.", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
                  Next
                End If

                Dim param As String = ProcessInfo.MinetraParameters.Trim
                param = param.Replace("&USR", PROCNASA.GLOBAL.gUsuario.Login)
                param = param.Replace("&PASS", PROCNASA.GLOBAL.gUsuario.Password)
                param = param.Replace("&USRNAME", PROCNASA.GLOBAL.gUsuario.Nombre)


                Dim ParameterType() As String = Nothing
                ParameterType = param.Trim.Split(";")

                For Each Parameter As String In ParameterType
                  Dim aux() As String = Nothing
                  aux = Parameter.Trim.Split("=")

                  Dim iTitleParam As String = ""
                  If aux IsNot Nothing AndAlso aux.Count > 0 Then

                    For Each param2 As String In aux
                      iTitleParam = param2

                      If Not String.IsNullOrEmpty(param2) AndAlso ParameterValues.ContainsKey(param2) Then
                        param = param.Replace(param2, ParameterValues.Item(param2).ToString.Trim)
                        iTitleParam = param2.Replace(param2, ParameterValues.Item(param2).ToString.Trim)

                      End If
                    Next
                  End If

                Next



                ParentElement.ExecuteReport(ProcessInfo.OptionTypeId, sessionId)

                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Tablero
                ' Dashboards and views take the caller's hashtable directly, so no session is
                ' created for them.
                ParentElement.ExecuteBook(ProcessInfo.OptionTypeId, ParameterValues)
                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Vista
                ParentElement.ExecuteView(ProcessInfo.OptionTypeId, ParameterValues)
                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.CuboDeDatos
                ' Data cubes take no caller values at all; only the option id is passed.
                ParentElement.ExecuteCube(ProcessInfo.OptionTypeId)
                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Integrador
                Dim iScope As Integer = 0
                ' The scope is the value of whichever entry the loop visits last. With a single
                ' entry, that entry's value becomes the scope. With an empty hashtable the scope
                ' stays 0. Each value must convert to Integer.
                For Each param As String In ParameterValues.Keys
                  iScope = ParameterValues.Item(param)
                Next

                ParentElement.ExecuteIntegrador(ProcessInfo.OptionTypeId, iScope)
                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Procedimiento
                ' Procedures follow the same session pattern as reports, with the prefix "PROC.".
                Dim sessionId As Integer = 0
                Dim NewSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS

                sessionId = NewSession.getSessionId

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                  For I As Integer = 0 To ParameterValues.Count - 1
                    'Campos de tabla --> Parameter
                    NewSession.putVar(String.Format("{0}{1}", "PROC.", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
                  Next

                End If
                Dim param As String = String.Format("{0}", ProcessInfo.MinetraParameters)
                param = param.Replace("&USR", PROCNASA.GLOBAL.gUsuario.Login)
                param = param.Replace("&PASS", PROCNASA.GLOBAL.gUsuario.Password)

                Dim ParameterType() As String = Nothing
                ParameterType = param.Trim.Split(";")

                For Each Parameter As String In ParameterType
                  Dim aux() As String = Nothing
                  aux = Parameter.Trim.Split("=")

                  Dim iTitleParam As String = ""
                  If aux IsNot Nothing AndAlso aux.Count > 0 Then

                    For Each param2 As String In aux
                      iTitleParam = param2

                      If Not String.IsNullOrEmpty(param2) AndAlso ParameterValues.ContainsKey(param2) Then
                        param = param.Replace(param2, ParameterValues.Item(param2).ToString.Trim)
                        iTitleParam = param2.Replace(param2, ParameterValues.Item(param2).ToString.Trim)

                      End If
                    Next
                  End If

                Next

                ParentElement.ExecuteProcedure(ProcessInfo.OptionTypeId, sessionId)

                Exit Select

              Case CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.ListaDeTareas
                ' Ejecución de una lista de tareas
                Dim sessionId As Integer = 0
                ' Task lists also create their own session and store the caller's values under
                ' "LISTA." plus the key.
                Dim NewSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS

                sessionId = NewSession.getSessionId

                If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
                  For I As Integer = 0 To ParameterValues.Count - 1
                    'Campos de tabla --> Parameter
                    NewSession.putVar(String.Format("{0}{1}", "LISTA.", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
                  Next

                End If
                Dim param As String = String.Format("{0}", ProcessInfo.MinetraParameters)
                param = param.Replace("&USR", PROCNASA.GLOBAL.gUsuario.Login)
                param = param.Replace("&PASS", PROCNASA.GLOBAL.gUsuario.Password)

                Dim ParameterType() As String = Nothing
                ParameterType = param.Trim.Split(";")

                For Each Parameter As String In ParameterType
                  Dim aux() As String = Nothing
                  aux = Parameter.Trim.Split("=")

                  Dim iTitleParam As String = ""
                  If aux IsNot Nothing AndAlso aux.Count > 0 Then

                    For Each param2 As String In aux
                      iTitleParam = param2

                      If Not String.IsNullOrEmpty(param2) AndAlso ParameterValues.ContainsKey(param2) Then
                        param = param.Replace(param2, ParameterValues.Item(param2).ToString.Trim)
                        iTitleParam = param2.Replace(param2, ParameterValues.Item(param2).ToString.Trim)

                      End If
                    Next
                  End If

                Next
                ' Only the option id and the new session id are passed; the task list gets its
                ' values from the session.
                ParentElement.ExecuteTaskList(ProcessInfo.OptionTypeId, sessionId)
            End Select


          Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.iBtnDll
            ' Any exception from the DLL path propagates to the caller, prefixed with
            ' "PerformDllProcess:".
            PerformDllProcess(ProcessInfo, ParameterValues)

        End Select
        Result = True
      End With
    Else
      ' A missing entity is treated as a programming error and raised, not reported as False.
      Throw New Exception("No se ha recibido una referencia de un objeto entidad proceso.")
    End If

    Return Result
  End Function

  ''' <summary>
  ''' Opens the form for managing the processes attached to one program section element. Errors are
  ''' shown to the user instead of being thrown.
  ''' </summary>
  Public Sub OpenOptionProcesses(ByVal ProgramName As String, ByVal SectionName As String, ByVal ElementId As Integer, _
                                 ByVal ParentForm As Form, _
                                 ByVal MdiContainer As Form,
                                 ByVal ShowGeneralInfoGroup As Boolean _
                                 )

    ' Only program name, section name and configuration id are set; the form works from this
    ' partly filled entity.
    Dim ProcessInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
    With ProcessInfo
      .ProgramName = ProgramName
      .ProgramSectionName = SectionName
      .IdConfiguracion = ElementId
    End With

    Try
      ' An id of 0 or less means no record is selected, so the form is not opened.
      If ElementId > 0 Then
        With New Forms.xEBC750010 With {.ProcessInfo = ProcessInfo, .ShowGeneralInfoGroup = ShowGeneralInfoGroup}
          If MdiContainer IsNot Nothing Then
            ' As an MDI child the form is shown modeless and is not disposed here; it lives on
            ' after this method returns.
            .MdiParent = MdiContainer
            .Show()
          Else
            ' Without an MDI container the form is modal over ParentForm. Because ShowDialog does
            ' not dispose the form on close, it is disposed explicitly afterwards.
            .ShowDialog(ParentForm)
            .Dispose()
          End If
        End With
      Else
        MessageBox.Show("No ha seleccionado ningún registro.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

    Catch ex As Exception
      ' The message carries the method name so the user can tell which action failed.
      MessageBox.Show(String.Format("OpenOptionProcesses: {0}", ex.Message))
    End Try

  End Sub

  ''' <summary>
  ''' Loads, or reuses, the DLL named by ExeFullPath and calls its ExecuteOption with an argument
  ''' string built the same way as for executables. Any failure is rethrown with the prefix
  ''' "PerformDllProcess:".
  ''' </summary>
  Public Sub PerformDllProcess(ByVal ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo, ByVal ParameterValues As Hashtable)
    Try

#Region " Preparar parámetros para crear sesión "
      Dim executeProcessParameters As String = ProcessInfo.ExeParameters.Trim
      executeProcessParameters = executeProcessParameters.Replace("&USR", PROCNASA.GLOBAL.gUsuario.Login)
      executeProcessParameters = executeProcessParameters.Replace("&PASS", PROCNASA.GLOBAL.gUsuario.Password)
#End Region

      If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
        ' Same token substitution as the executable path: only whole space-separated tokens that
        ' are keys get replaced.
        Dim params() As String = executeProcessParameters.Split(" ")
        For Each param As String In params
          If Not String.IsNullOrEmpty(param) AndAlso ParameterValues.ContainsKey(param) Then
            executeProcessParameters = executeProcessParameters.Replace(param, ParameterValues.Item(param).ToString.Trim)
          End If
        Next
      End If

      If ParameterValues IsNot Nothing AndAlso ParameterValues.ContainsKey("&SESSIONID") Then
#Region " Crear sesión "
        Dim sessionId As Integer = ParameterValues.Item("&SESSIONID")

        Dim mSession As New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(sessionId)
        If ParameterValues IsNot Nothing AndAlso ParameterValues.Count > 0 Then
          For I As Integer = 0 To ParameterValues.Count - 1
            ' Values are stored under "DLL." plus the key, for example "DLL.&SESSIONID", in the
            ' caller's existing session.
            mSession.putVar(String.Format("{0}{1}", "DLL.", ParameterValues.Keys(I)), ParameterValues.Item(ParameterValues.Keys(I)))
          Next
        End If
#End Region
        Dim tmpStart() As String = ProcessInfo.ExeParameters.Split(" ")
        ' As with executables, the session form of the arguments is login, password, third raw
        ' token and session id. ExeParameters needs at least three tokens.
        executeProcessParameters = String.Format("{0} {1} {2} {3}", PROCNASA.GLOBAL.gUsuario.Login, PROCNASA.GLOBAL.gUsuario.Password, tmpStart(2).ToString.Trim, sessionId)
      End If

#Region " Cargar DLL "
      Dim dllFileName As String = System.IO.Path.GetFileName(ProcessInfo.ExeFullPath)
      ' Already loaded assemblies are matched by file name only, ignoring case and folder. A
      ' second button pointing to a same-named DLL in another folder therefore reuses the first
      ' one.
      Dim assemblyManager As PROCNASA.BusinessLayer.CLS_AssemblyManager = Common.ModAssemblies.ExternalAssemblies.Find(Function(x) x.AssemblyIsLoaded AndAlso x.AssemblyFileInfo.Name.Equals(dllFileName, StringComparison.OrdinalIgnoreCase))
      If assemblyManager Is Nothing Then
        Try
          assemblyManager = New PROCNASA.BusinessLayer.CLS_AssemblyManager
          ' The manager is added to the shared list only after LoadAssembly succeeds, so a failed
          ' load is never found and reused later.
          assemblyManager.LoadAssembly(ProcessInfo.ExeFullPath)
          Common.ModAssemblies.ExternalAssemblies.Add(assemblyManager)
        Catch ex As Exception
          ' Releases whatever the failed load left behind before the error is passed on.
          assemblyManager.UnloadAssembly()
          Throw ex
        End Try
      End If
#End Region
      ' An empty first argument is passed along with the built argument string; the return value's
      ' type decides success below.
      Dim result As Object = assemblyManager.ExecuteOption(String.Empty, executeProcessParameters)

#Region " Evaluar resultado del proceso de la DLL "
      ' A Nothing result counts as success.
      If result IsNot Nothing Then
        Dim resultType As Type = result.GetType
        ' The string check comes before the numeric check. A returned "0" is therefore raised as
        ' the error message "0", not treated as the success code 0.
        If resultType Is GetType(String) Then
          'Tipo Cadena
          If Not String.IsNullOrWhiteSpace(CStr(result)) Then Throw New Exception(result.ToString.Trim)
        ElseIf resultType Is GetType(Boolean) Then
          'Tipo Booleano
          If Not result Then Throw New Exception("El proceso no se ejecutó correctamente.")
        ElseIf resultType.FullName = GetType(PROCNASA.BusinessLayer.CLS_ServerZeroClient.Response).FullName Then
          'Tipo PROCNASA.BusinessLayer.CLS_ServerZeroClient.Response
          Dim serializedObject As Object = PROCNASA.BusinessLayer.CLS_Json.SerializeObject(result)
          ' The type is matched by full name, not identity, so a Response from a separately loaded
          ' copy of the type still matches. The JSON round trip converts it into this
          ' application's Response type so its fields can be read.
          Dim executionResult As PROCNASA.BusinessLayer.CLS_ServerZeroClient.Response = CType(PROCNASA.BusinessLayer.CLS_Json.DeserializeObject(CStr(serializedObject), GetType(PROCNASA.BusinessLayer.CLS_ServerZeroClient.Response)), PROCNASA.BusinessLayer.CLS_ServerZeroClient.Response)
          If Not executionResult.OK Then
            If String.IsNullOrWhiteSpace(executionResult.Description) Then
              Throw New Exception("Error desconocido.")
            Else
              Throw New Exception(executionResult.Description.Trim)
            End If
          End If
        ElseIf IsNumeric(result) Then
          'Tipo Numérico
          If result <> 0 Then Throw New Exception(String.Format("El proceso no se ejecutó correctamente. código de error: {0}", result))
        Else
          ' Any other return type is rejected, and its ToString text is included in the error
          ' message.
          Throw New Exception(String.Format("Respuesta desconocida: {0}", result.ToString))
        End If
      End If
#End Region
    Catch ex As Exception
      ' Only the message is kept, so the original exception type and stack trace are not carried
      ' to the caller.
      Throw New Exception(String.Format("PerformDllProcess: {0}", ex.Message))
    End Try
  End Sub

End Class
End Namespace
