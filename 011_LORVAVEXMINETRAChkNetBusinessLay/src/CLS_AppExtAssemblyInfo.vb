Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Public Class CLS_AppExtAssemblyInfo

    Public Shared Function GetAssemblies() As System.Data.DataTable
        Try
            Dim odt As New System.Data.DataTable("AppExtAssemblies")
            odt.Columns.Add("AssemblyName", GetType(String))
            odt.Columns.Add("AssemblyDescription", GetType(String))
            odt.Columns.Add("AssemblyIcon", GetType(System.Drawing.Image))
            odt.Columns.Add("ClassFullName", GetType(String))
            odt.Columns.Add("IsInstalled", GetType(Boolean))
            odt.Columns.Add("MoreInfoUrl", GetType(String))
            odt.Columns.Add("SerialKey", GetType(String))
            odt.Columns.Add("ExpirationDate", GetType(String))
            Dim oaTypes() As Type = Reflection.Assembly.GetExecutingAssembly.GetExportedTypes
            If Not oaTypes Is Nothing AndAlso oaTypes.Length > 0 Then
                For Each oType As Type In oaTypes
                    If oType.IsClass AndAlso GetType(LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure).Equals(oType.BaseType) Then
                        Dim oInstance As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure = _
                            CType(Reflection.Assembly.GetExecutingAssembly.CreateInstance(oType.FullName), LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure)
                        If Not oInstance Is Nothing Then
                            Dim odrAssemblyData As System.Data.DataRow = odt.NewRow
                            odrAssemblyData.Item("AssemblyName") = oInstance.GetAssemblyName
                            odrAssemblyData.Item("AssemblyDescription") = oInstance.GetAssemblyDescription
                            odrAssemblyData.Item("ClassFullName") = oType.FullName
                            odrAssemblyData.Item("IsInstalled") = False
                            odrAssemblyData.Item("AssemblyIcon") = oInstance.GetAssemblyIcon
                            odrAssemblyData.Item("MoreInfoUrl") = oInstance.GetAssemblyUrl
                            odt.Rows.Add(odrAssemblyData)
                        End If
                    End If
                Next
            End If
            Return odt
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_AppExtAssemblyInfo.GetAssemblies: {0}{1}{2}", ex.Message, vbNewLine, ex.StackTrace)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
    End Function

    Public Shared Function InstallAssembly(ByVal Project As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo, ByVal ClassFullName As String, ByVal Progress As Object) As Boolean
        Dim oProject As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
        Return CLS_AppExtAssemblyInfo.InstallAssembly(oProject.GetConnectionStringsObject(Project), ClassFullName, Progress)
    End Function
    Public Shared Function InstallAssembly(ByVal ProjectCfg As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99, ByVal ClassFullName As String, ByVal Progress As Object) As Boolean
        If ProjectCfg Is Nothing OrElse ClassFullName Is Nothing Then Throw New ArgumentException("No recibí los parámetros completos.")
        Dim oInstance As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure = _
                          CType(Reflection.Assembly.GetExecutingAssembly.CreateInstance(ClassFullName), LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure)
        If oInstance Is Nothing Then Throw New Exception("No pude encontrar la información del programa especificado.")
        'CONFIGURAMOS EL OBJETO DE ESTRUCTURAS AUTOCONTENIDAS DEL SSAA
        LORVAVEX.EVRERA.GLOBAL.CONFIG = ProjectCfg
        LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
        'CREAMOS LAS ESTRUCTURAS DEL LIBRO PARA QUE PUEDAN RECIBIR TRABAJO
        If Not Progress Is Nothing AndAlso TypeOf Progress Is LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable Then
            oInstance.ProgressTable = CType(Progress, LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable)
        End If
        oInstance.ExecuteAssemblyBookStructure()

        'HACEMOS UN REGISTRO LOCAL DEL SATELLITE PARA SABER LUEGO SI EXISTE O NO EN LA MAQUINA
        Dim oSatelliteBAL As New CLS_SatelliteBAL
        oSatelliteBAL.RegisterSatellite(oInstance.GetAssemblyName, String.Empty)

        'DEPENDIENDO SI ESTÁ O NO DISPONIBLE EL SERVICIO WEB, HAGO EL REGISTRO MANUAL PARA EL PROYECTO ACTUAL
        ' Intenta determinar si existe el servicio o no ...
        Try
            Dim oLicenseServiceProxy As New CLS_LicenseServiceProxy
            oLicenseServiceProxy.LicenseServiceActive()
            oLicenseServiceProxy.RegisterSatellite(ProjectCfg.ProjectCode, oInstance.GetAssemblyName)
        Catch ex As Exception
            ' Fail silently ...
        End Try
        Return True
    End Function

    Public Shared Function UninstallAssembly(ByVal Project As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo, ByVal ClassFullName As String) As Boolean
        Dim oProject As New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
        Return CLS_AppExtAssemblyInfo.UninstallAssembly(oProject.GetConnectionStringsObject(Project), ClassFullName)
    End Function
    Public Shared Function UninstallAssembly(ByVal ProjectCfg As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99, ByVal ClassFullName As String) As Boolean
        If ProjectCfg Is Nothing OrElse ClassFullName Is Nothing Then Throw New ArgumentException("No recibí los parámetros completos.")
        Dim oInstance As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure = _
                          CType(Reflection.Assembly.GetExecutingAssembly.CreateInstance(ClassFullName), LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_AssemblyStructure)
        If oInstance Is Nothing Then Throw New Exception("No pude encontrar la información del programa especificado.")
        'CONFIGURAMOS EL OBJETO DE ESTRUCTURAS AUTOCONTENIDAS DEL SSAA
        LORVAVEX.EVRERA.GLOBAL.CONFIG = ProjectCfg
        LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
        'BORRAMOS LAS ESTRUCTURAS DEL LIBRO
        oInstance.UnInstallSatellite(ProjectCfg.ProjectCode)
        Return True
    End Function

    Public Shared Function VerifyInstalledAssemblies(ByVal Progress As Object) As Integer
        Dim odt As System.Data.DataTable = GetAssemblies()
        Dim iCount As Integer = 0
        If Not odt Is Nothing AndAlso odt.Rows.Count > 0 Then
            Dim slAssemblies As List(Of String) = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies(LORVAVEX.EVRERA.GLOBAL.CONFIG)
            If Not slAssemblies Is Nothing AndAlso slAssemblies.Count > 0 Then
                For Each strAssemblyName As String In slAssemblies
                    Dim odrFounds() As System.Data.DataRow = odt.Select(String.Format("assemblyname = '{0}'", If(strAssemblyName, String.Empty).Replace("'", "''")), "", System.Data.DataViewRowState.CurrentRows)
                    If Not odrFounds Is Nothing AndAlso odrFounds.Length > 0 Then
                        If InstallAssembly(LORVAVEX.EVRERA.GLOBAL.CONFIG, odrFounds(0).Item("ClassFullName").ToString.Trim, Progress) Then iCount += 1
                    End If
                Next
            End If
        End If
        Return iCount
    End Function

End Class
