' Reports on the host environment (internet name resolution, SQL Server backup permission, whether
' the database is local, and database and data sizes) and keeps the local table of satellite
' products in step with a remote SOAP products service. Every service call builds a fresh
' ProductsService.Service and puts the encrypted service user and password into its AuthSoapHd
' header before calling. GetProducts and GetLastProducts map the service records into
' CLS_ProductoSatelliteInfo, which UpdateTableProducts and UpdateVersionsTableProducts save one by
' one. DeleteProductoByWs compares a satellite version's installed file list with the lists of
' every other installed product, and deletes from the startup folder only the files that no other
' product claims.
Imports System.Text
Imports System.IO
Imports System.Linq
Imports System.Net.Sockets
Imports System.Net
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Classes
    ''' <summary>
    ''' Shared-only helpers that hold no state beyond the two credential constants, so callers may
    ''' use them in any order.
    ''' </summary>
    Public Class CLS_ProductsProcess

#Region "Varaiables Locales"

        ''' <summary>
        ''' Neither credential is sent as written: each service call passes it through
        ''' CLS_Encryption.Encrypt before putting it in the SOAP header.
        ''' </summary>
        Private Const WebServiceUser As String = "SERVICE_USER"
        Private Const WebServicePass As String = "SERVICE_PASSWORD"

#End Region

#Region "Funciones Privadas"

        ''' <summary>
        ''' Counts as connected only when a DNS lookup of a fixed public host name succeeds, so it
        ''' tests name resolution rather than reaching any server; any exception gives False.
        ''' </summary>
        Public Shared Function IsConectedToInternet() As Boolean
            Try
                Dim ADD_IP = System.Net.Dns.GetHostEntry("www.google.com.mx")
                Return True
            Catch vException As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The query runs on the SystemConnectionString database, and fn_my_permissions lists the
        ''' current login's effective database-scope permissions. A returned row therefore means
        ''' BACKUP DATABASE is granted. Failures are rethrown with the method name as a prefix.
        ''' </summary>
        Public Shared Function HasBackupPermission() As Boolean
            Try
                Dim SQL = "SELECT * FROM fn_my_permissions (NULL, 'DATABASE') where permission_name='BACKUP DATABASE'"
                Dim DT = DataAccess.SqlHelper.ExecuteDatatable(SQL, [GLOBAL].CONFIG.SystemConnectionString)
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Return True
                End If
                Return False
            Catch vException As Exception
                Throw New Exception(String.Format("HasBackupPermission: {0}", vException.Message))
            End Try
        End Function

        Public Shared Function IsLocalDB() As Boolean
            Try
                ' Compares the client's HOST_NAME() with the machine part of @@SERVERNAME,
                ' dropping any instance suffix. For example, "PC1\SQLEXPRESS" becomes "PC1", so a
                ' client named PC1 gets 1.
                Dim SQL = "SELECT Case when HOST_NAME()= Case When CharIndex('\',@@SERVERNAME)=0 then @@SERVERNAME else LEFT(@@SERVERNAME,CharIndex('\',@@SERVERNAME)-1) end then 1 else 0 end"
                Dim R = DataAccess.SqlHelper.ExecuteScalar(SQL, [GLOBAL].CONFIG.SystemConnectionString)
                If R IsNot Nothing Then
                    ' The scalar comes back as 0 or 1 in text form; it is parsed to Int16 and then
                    ' to Boolean, where any nonzero value is True.
                    Return Convert.ToBoolean(Convert.ToInt16(R.ToString()))
                End If
            Catch vException As Exception
                Throw New Exception(String.Format("IsLocalDB: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Sums the on-disk file sizes of the three configured databases (main, PASS and Welravia).
        ''' All three queries run through the SystemConnectionString, because sys.databases and
        ''' sys.master_files are server-wide.
        ''' </summary>
        Public Shared Function CheckSizeDB_InMB() As Double
            Try
                Dim sb As New StringBuilder

                ' The match takes everything after "database=" to the end of the connection
                ' string, so the database key must come last. The match is case-sensitive, and
                ' when nothing matches the name is empty.
                Dim DB_MINETRA = Text.RegularExpressions.Regex.Match([GLOBAL].CONFIG.SystemConnectionString, "database=(.*)").Value.Replace("database=", "")
                Dim DB_PASS = Text.RegularExpressions.Regex.Match([GLOBAL].CONFIG.PassConnectionString, "database=(.*)").Value.Replace("database=", "")
                Dim DB_WELRAVIA = Text.RegularExpressions.Regex.Match([GLOBAL].CONFIG.WelraviaConnectionString, "database=(.*)").Value.Replace("database=", "")

                ' sys.master_files.size counts 8-KB pages, so SUM*8/1024 gives whole MB using
                ' integer division. For example, 12800 pages gives 102400 KB, which is 100 MB.
                sb.AppendLine("Select CONVERT(VARCHAR, SUM(Size) * 8 / 1024) ")
                sb.AppendLine("From sys.databases ")
                sb.AppendLine("Join sys.master_files ")
                sb.AppendFormat("On sys.databases.database_id=sys.master_files.database_id  And sys.databases.name='{0}' ", DB_MINETRA.Replace("'", "''"))
                sb.AppendLine("GROUP BY sys.databases.name ")
                sb.AppendLine("ORDER BY sys.databases.name ")

                Dim result1 As Object = DataAccess.SqlHelper.ExecuteScalar(sb.ToString(), [GLOBAL].CONFIG.SystemConnectionString)
                ' Convert.ToInt32 turns a null scalar into 0, so a database name that matches no
                ' row adds nothing to the total.
                Dim sizeDB_Minetra As Int32 = Convert.ToInt32(result1)

                sb = New StringBuilder
                sb.AppendLine("Select CONVERT(VARCHAR, SUM(Size) * 8 / 1024) ")
                sb.AppendLine("From sys.databases ")
                sb.AppendLine("Join sys.master_files ")
                sb.AppendFormat("On sys.databases.database_id=sys.master_files.database_id  And sys.databases.name='{0}' ", DB_PASS.Replace("'", "''"))
                sb.AppendLine("GROUP BY sys.databases.name ")
                sb.AppendLine("ORDER BY sys.databases.name ")

                result1 = DataAccess.SqlHelper.ExecuteScalar(sb.ToString(), [GLOBAL].CONFIG.SystemConnectionString)
                Dim SizeBD_PASS As Int32 = Convert.ToInt32(result1)

                sb = New StringBuilder
                sb.AppendLine("Select CONVERT(VARCHAR, SUM(Size) * 8 / 1024) ")
                sb.AppendLine("From sys.databases ")
                sb.AppendLine("Join sys.master_files ")
                sb.AppendFormat("On sys.databases.database_id=sys.master_files.database_id  And sys.databases.name='{0}' ", DB_WELRAVIA.Replace("'", "''"))
                sb.AppendLine("GROUP BY sys.databases.name ")
                sb.AppendLine("ORDER BY sys.databases.name ")

                result1 = DataAccess.SqlHelper.ExecuteScalar(sb.ToString(), [GLOBAL].CONFIG.SystemConnectionString)
                Dim SizeBD_Welravia As Int32 = Convert.ToInt32(result1)

                ' The three results are Int32 megabyte counts, and they are added before being
                ' widened to Double on return.
                Return sizeDB_Minetra + SizeBD_Welravia + SizeBD_PASS

            Catch vException As Exception
                Throw New Exception(String.Format("CheckSizeDB_InMB: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Gives the same whole-gigabyte figure as CheckSizeDB, not a fractional value.
        ''' </summary>
        Public Shared Function CheckSizeDB_InGB() As Double
            Return CheckSizeDB()
        End Function

        ''' <summary>
        ''' Divides the megabyte total by 1024 twice. For example, 2,097,152 MB gives 2 TB.
        ''' </summary>
        Public Shared Function CheckSizeDB_InTB() As Double
            Return CheckSizeDB_InMB() / 1024 / 1024
        End Function

        Public Shared Function CheckSizeDB() As Integer
            Try
                ' CInt rounds to the nearest integer rather than truncating. For example, 3000 MB
                ' / 1024 = 2.93, which gives 3.
                Return CInt(CheckSizeDB_InMB() / 1024)
            Catch vException As Exception
                Throw New Exception(String.Format("CheckSizeDB: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Runs sp_spaceused on each of the three databases and sums their "reserved" figures.
        ''' These come from the stored procedure's second result set as text such as "123456 KB".
        ''' </summary>
        Public Shared Function CheckSizeBackupDB_InMB() As Double
            Try
                Dim hash = New Hashtable()
                ' With @updateusage set to true, sp_spaceused refreshes its usage counters before
                ' reporting, so the figures are current but the call takes longer.
                hash.Add("@updateusage", "true")

                Dim ds = DataAccess.SqlHelper.GetDataSetFromStoredProcedure("sp_spaceused", hash, [GLOBAL].CONFIG.SystemConnectionString, 90)
                Dim valor_usado = System.Text.RegularExpressions.Regex.Match(ds.Tables(1).AsEnumerable().ElementAtOrDefault(0)("reserved"), "\d+").Value
                Dim sizeDBBackup_Minetra = Convert.ToDouble(valor_usado)

                Dim ds2 = DataAccess.SqlHelper.GetDataSetFromStoredProcedure("sp_spaceused", hash, [GLOBAL].CONFIG.WelraviaConnectionString, 90)
                Dim valor_usado2 = System.Text.RegularExpressions.Regex.Match(ds2.Tables(1).AsEnumerable().ElementAtOrDefault(0)("reserved").ToString(), "\d+").Value
                Dim sizeDBBackup_Welravia = Convert.ToDouble(valor_usado2)

                Dim ds3 = DataAccess.SqlHelper.GetDataSetFromStoredProcedure("sp_spaceused", hash, [GLOBAL].CONFIG.PassConnectionString, 90)
                Dim valor_usado3 = System.Text.RegularExpressions.Regex.Match(ds3.Tables(1).AsEnumerable().ElementAtOrDefault(0)("reserved").ToString(), "\d+").Value
                Dim sizeDBBackup_PASS = Convert.ToDouble(valor_usado3)

                ' The KB total is divided by 1024 and rounded to 2 decimals. For example,
                ' 1,572,864 KB gives 1536.00 MB.
                Dim sizeInMB = Math.Round((sizeDBBackup_Minetra + sizeDBBackup_Welravia + sizeDBBackup_PASS) / 1024, 2)

                Return sizeInMB

            Catch vException As Exception
                Throw New Exception(String.Format("CheckSizeBackupDB_InMB: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Converts the reserved-space total from MB to GB, again rounded to 2 decimals. For
        ''' example, 1536 MB gives 1.5.
        ''' </summary>
        Public Shared Function CheckSizeBackupDB() As Double
            Try
                Return Math.Round(CheckSizeBackupDB_InMB() / 1024, 2)
            Catch vException As Exception
                Throw New Exception(String.Format("CheckSizeBackupDB: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Builds the product grid source from the local satellite-product table, not from the web
        ''' service. Each row's AssemblyVersion is the file version found in the startup folder.
        ''' </summary>
        Public Shared Function getProductos() As DataTable
            Try
                Dim result As New DataTable("AppExtAssemblies")

                result.Columns.Add("AssemblyName", GetType(String))
                result.Columns.Add("AssemblyDescription", GetType(String))
                result.Columns.Add("AssemblyIcon", GetType(Image))
                result.Columns.Add("IsInstalled", GetType(Boolean))
                result.Columns.Add("MoreInfoUrl", GetType(String))
                result.Columns.Add("SerialKey", GetType(String))
                result.Columns.Add("ExpirationDate", GetType(String))
                result.Columns.Add("HasUpdate", GetType(Boolean))
                result.Columns.Add("AssemblyVersion", GetType(String))
                result.Columns.Add("NewVersion", GetType(String))
                result.Columns.Add("ServerVersion", GetType(String))

                ' Reads products through the business layer on the main system connection, which
                ' is the same table that UpdateTableProducts writes to.
                Dim bal_microservice As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProductoSatelliteBAL With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}
                Dim productos = bal_microservice.GetProductos()

                If productos IsNot Nothing AndAlso productos.Count > 0 Then
                    For Each producto In productos
                        Dim row As DataRow = result.NewRow
                        row("AssemblyName") = producto.Name
                        row("AssemblyVersion") = CLS_ProductsProcess.GetAssemblyVersion(producto.ExeFile)
                        row("AssemblyDescription") = producto.Description
                        ' IsInstalled and HasUpdate always start False. SerialKey, ExpirationDate
                        ' and ServerVersion are never set here and stay DBNull.
                        row("IsInstalled") = False
                        row("HasUpdate") = False
                        row("AssemblyIcon") = CLS_ProductsProcess.GetImage(producto.Icon)
                        row("MoreInfoUrl") = producto.URL
                        row("NewVersion") = producto.Version
                        result.Rows.Add(row)
                    Next
                End If

                ' DefaultView.ToTable copies the rows in AssemblyName order into a new table,
                ' which replaces the unsorted one.
                If result IsNot Nothing AndAlso result.Rows.Count > 0 Then
                    result.DefaultView.Sort = "AssemblyName"
                    result = result.DefaultView.ToTable
                End If

                Return result
            Catch vException As Exception
                Throw New Exception(String.Format("getProductos: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Decodes a Base64 icon. Null or empty input returns Nothing, and an invalid Base64 string
        ''' or bad image data throws a wrapped exception.
        ''' </summary>
        Private Shared Function GetImage(ByVal ImageBase64 As String) As Image
            Try
                If Not String.IsNullOrEmpty(ImageBase64) Then
                    Dim bytes() As Byte = Convert.FromBase64String(ImageBase64)
                    Dim ms As New System.IO.MemoryStream(bytes, 0, bytes.Length)
                    Using ms
                        Using sourceImage As Image = Image.FromStream(ms, True)
                            ' GDI+ needs an image's source stream to stay open for as long as the
                            ' image lives. Copying into a new Bitmap lets the returned image
                            ' outlive the disposed MemoryStream and source image.
                            Dim returnImage As Image = New Bitmap(sourceImage)
                            Return returnImage
                        End Using
                    End Using
                End If
            Catch vException As Exception
                Throw New Exception(String.Format("GetImage: {0}", vException.Message))
            End Try
        End Function

        ''' <summary>
        ''' Returns the FileVersion of a file in the application's startup folder. It returns ""
        ''' when the name is empty, the file is missing, or the file has no version resource.
        ''' </summary>
        Public Shared Function GetAssemblyVersion(ByVal AssemblyName As String) As String
            Try
                If Not String.IsNullOrEmpty(AssemblyName) Then

                    ' The comparison ignores case because of ToLower, so "CHK_NET.EXE" is also
                    ' read from eBOOK.exe.
                    If AssemblyName.ToLower().Equals("chk_net.exe") Then
                        AssemblyName = "eBOOK.exe"
                    End If

                    Dim folder As String = Application.StartupPath
                    Dim currentFile As String = $"{folder}\{AssemblyName}"

                    If IO.File.Exists(currentFile) Then
                        Dim fi As FileVersionInfo = FileVersionInfo.GetVersionInfo(currentFile)
                        Dim currentAssemblyVersion As String = fi.FileVersion

                        If Not String.IsNullOrEmpty(currentAssemblyVersion) Then
                            Return currentAssemblyVersion
                        End If

                    End If
                End If

                Return ""
            Catch ex As Exception
                Throw New Exception($"GetAssemblyVersion: {ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Replaces the local product records with the service's product list for this project's
        ''' license serial and Id, saving each product by name. It returns False when the service
        ''' returned no products or when any step throws.
        ''' </summary>
        Public Shared Function UpdateTableProducts(ByVal Project As CLS_ProjectInfo) As Boolean
            Try
                Dim productos = GetProducts(Project)
                ' GetProducts gives Nothing rather than an empty list when there are no products.
                ' The Count call then throws, and the Catch turns that into False.
                If productos.Count > 0 Then
                    Dim bal_microserivice As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProductoSatelliteBAL With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}
                    For Each producto In productos
                        bal_microserivice.SaveByName(producto)
                    Next
                    Return True
                End If
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Works like UpdateTableProducts but uses GetLastProducts and SaveVersionByName, so only
        ''' the name and latest version of each product are written.
        ''' </summary>
        Public Shared Function UpdateVersionsTableProducts(ByVal Project As CLS_ProjectInfo) As Boolean
            Try
                Dim productos = GetLastProducts(Project)
                If productos.Count > 0 Then
                    Dim bal_microserivice As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProductoSatelliteBAL With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}
                    For Each producto In productos
                        bal_microserivice.SaveVersionByName(producto)
                    Next
                    Return True
                End If
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Fetches the full product records for the project and maps the service's field names onto
        ''' the local entity. It returns Nothing when the service returns no products.
        ''' </summary>
        Public Shared Function GetProducts(ByVal Project As CLS_ProjectInfo) As System.Collections.Generic.List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
            Try
                Dim productos As Object = New List(Of ProductsService.CLS_ProductoInfo)

                Using oService As New ProductsService.Service
                    oService.AuthSoapHdValue = New ProductsService.AuthSoapHd
                    ' Each credential is encrypted separately on every call, so the header holds
                    ' the encrypted form and never the constant as written.
                    oService.AuthSoapHdValue.UserName = CLS_Encryption.Encrypt(WebServiceUser)
                    oService.AuthSoapHdValue.Password = CLS_Encryption.Encrypt(WebServicePass)
                    productos = oService.GetProductos(Project.LicenseSerial, Project.Id)
                End Using

                ' productos is typed as Object, so Length is resolved at run time against the
                ' array the service returns.
                If productos IsNot Nothing AndAlso productos.Length > 0 Then
                    Dim cProductos As New System.Collections.Generic.List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
                    For Each producto As ProductsService.CLS_ProductoInfo In productos
                        Dim cproducto As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo
                        cproducto.Name = producto.Nombre
                        cproducto.URL = producto.URL
                        cproducto.Version = producto.Version
                        cproducto.Description = producto.Descripcion
                        cproducto.ExeFile = producto.EXE
                        cproducto.Icon = producto.ImageBase64
                        cProductos.Add(cproducto)
                    Next
                    If cProductos.Count > 0 Then
                        Return cProductos
                    End If
                End If
            Catch ex As Exception
                Throw New Exception($"GetProjects: {ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Like GetProducts, but it calls the service's GetLastProducts and fills only Name and
        ''' Version. This is the minimal data SaveVersionByName needs. Empty results give Nothing.
        ''' </summary>
        Public Shared Function GetLastProducts(ByVal Project As CLS_ProjectInfo) As System.Collections.Generic.List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
            Try
                Dim productos As Object = New List(Of ProductsService.CLS_ProductoInfo)

                Using oService As New ProductsService.Service
                    oService.AuthSoapHdValue = New ProductsService.AuthSoapHd
                    oService.AuthSoapHdValue.UserName = CLS_Encryption.Encrypt(WebServiceUser)
                    oService.AuthSoapHdValue.Password = CLS_Encryption.Encrypt(WebServicePass)
                    productos = oService.GetLastProducts(Project.LicenseSerial, Project.Id)
                End Using

                If productos IsNot Nothing AndAlso productos.Length > 0 Then
                    Dim cProductos As New System.Collections.Generic.List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
                    For Each producto As ProductsService.CLS_ProductoInfo In productos

                        ' Leaves URL, Description, ExeFile and Icon unset.
                        Dim CEbook As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo With {
                            .Name = producto.Nombre,
                            .Version = producto.Version
                        }
                        cProductos.Add(CEbook)
                    Next
                    If cProductos.Count > 0 Then
                        Return cProductos
                    End If
                End If
            Catch ex As Exception
                Throw New Exception($"GetProjects: {ex.Message}")
            End Try
        End Function


        ''' <summary>
        ''' Wraps GetInstalacionFromService so that any service failure returns Nothing instead of
        ''' throwing.
        ''' </summary>
        Public Shared Function GetURLBySatelliteVersion(ByVal Satellite As String, ByVal Version As String) As ProductsService.CLS_InstalacionInfo
            Try
                Return GetInstalacionFromService(Satellite, Version)
            Catch ex As Exception
            End Try
        End Function

        ''' <summary>
        ''' Asks the service for the version bulletin entries between OldVersion and NewVersion of a
        ''' satellite. Any exception is swallowed and the result is Nothing.
        ''' </summary>
        Public Shared Function GetVersiones(ByVal Satellite As String, ByVal OldVersion As String, ByVal NewVersion As String) As ProductsService.CLS_VersionBoletinInfo()
            Try
                Dim versiones As ProductsService.CLS_VersionBoletinInfo()

                Using oService As New ProductsService.Service
                    oService.AuthSoapHdValue = New ProductsService.AuthSoapHd
                    oService.AuthSoapHdValue.UserName = CLS_Encryption.Encrypt(WebServiceUser)
                    oService.AuthSoapHdValue.Password = CLS_Encryption.Encrypt(WebServicePass)
                    versiones = oService.GetHistorialVersiones(Satellite, OldVersion, NewVersion)
                End Using

                Return versiones

            Catch ex As Exception
            End Try
        End Function

        ''' <summary>
        ''' Deletes the files of a satellite version that no other installed product still lists.
        ''' When newVersion is given, that version's files and the satellite's own exe are also
        ''' kept. It returns True only after the comparison loop completes.
        ''' </summary>
        Public Shared Function DeleteProductoByWs(programCode As String, version As String, Optional newVersion As String = "") As Boolean
            Try
                ' get producto by webservice @version
                Dim productoOldVersion = GetURLBySatelliteVersion(programCode, version)
                ' An installation with a null or empty file list is treated as Nothing, so later
                ' checks need only a null test.
                Dim ArchivosOldVersion = If(productoOldVersion IsNot Nothing AndAlso productoOldVersion.Archivos IsNot Nothing AndAlso productoOldVersion.Archivos.Count > 0, productoOldVersion.Archivos, Nothing)

                ' get product version of Minetra (version references)
                Dim MinetraHistorial = IO.Path.Combine(Application.StartupPath, $"eBOOK.exe")
                ' The main application's version is read from eBOOK.exe in the startup folder. If
                ' that file is missing, GetVersionInfo throws and the method returns False.
                Dim versionMinetra = FileVersionInfo.GetVersionInfo(MinetraHistorial).FileVersion
                Dim productoMinetra = GetInstalacionFromService("Minetra", versionMinetra)
                Dim ArchivosMinetraOldVersion = If(productoMinetra IsNot Nothing AndAlso productoMinetra.Archivos IsNot Nothing AndAlso productoMinetra.Archivos.Count > 0, productoMinetra.Archivos, Nothing)

                Dim ArchivosNewVersion As ProductsService.CLS_ArchivoInfo() = Nothing
                ' Without a newVersion this is a plain uninstall, so no newer file list protects
                ' any file.
                If Not String.IsNullOrWhiteSpace(newVersion) Then
                    Dim productoNewVersion = GetInstalacionFromService(programCode, newVersion)
                    ArchivosNewVersion = If(productoNewVersion IsNot Nothing AndAlso productoNewVersion.Archivos IsNot Nothing AndAlso productoNewVersion.Archivos.Count > 0, productoNewVersion.Archivos, Nothing)
                End If

                Dim ArchivosVsns = New List(Of ProductsService.CLS_ArchivoInfo)
                ' add archivos all versions of Minetra (actual && referenciadas)
                If ArchivosMinetraOldVersion IsNot Nothing Then ArchivosVsns.AddRange(ArchivosMinetraOldVersion)
                ' add archivos all versiones of Satellite (actual && referenciadas)
                If ArchivosNewVersion IsNot Nothing Then ArchivosVsns.AddRange(ArchivosNewVersion)

                ' add archivos from historial DLLs os Satellites of Minetra
                Dim bal_sat = New CoreFoundation.Chk_Net.BusinessLayer.CLS_SatelliteBAL()
                ' Every other registered satellite that has an exe in the startup folder adds the
                ' file list of its installed version. Files that those satellites share are
                ' therefore never deleted.
                For Each sat As CoreFoundation.CHK_NET.EntityObjects.CLS_SatelliteInfo In bal_sat.GetSatellites()
                    If sat.ProgramCode <> programCode Then
                        Dim fileSatVersion As String = IO.Path.Combine(Application.StartupPath, $"{sat.ProgramCode}.exe")
                        Dim versionFileSat = If(IO.File.Exists(fileSatVersion), FileVersionInfo.GetVersionInfo(fileSatVersion).FileVersion, Nothing)
                        Dim productoSat = If(versionFileSat IsNot Nothing, GetInstalacionFromService(sat.ProgramCode, versionFileSat), Nothing)
                        Dim ArchivosSatOldVersion = If(productoSat IsNot Nothing AndAlso productoSat.Archivos IsNot Nothing AndAlso productoSat.Archivos.Count > 0, productoSat.Archivos, Nothing)
                        If ArchivosSatOldVersion IsNot Nothing Then ArchivosVsns.AddRange(ArchivosSatOldVersion)
                    End If
                Next

                ' find in collection gr
                Dim Process As Boolean = False
                ' The method stops with False when the old version lists no files, or when no
                ' other product contributes any file to compare against.
                If ArchivosOldVersion IsNot Nothing AndAlso ArchivosOldVersion.Length > 0 AndAlso ArchivosVsns IsNot Nothing AndAlso ArchivosVsns.Count > 0 Then
                    ' Example: old files [ABC.exe, A.dll, Shared.dll], Minetra lists Shared.dll,
                    ' and new version "2" lists A.dll. The result is that ABC.exe is skipped,
                    ' A.dll and Shared.dll are found, and nothing is deleted. With no newVersion,
                    ' ABC.exe and A.dll are deleted.
                    For Each archivo In ArchivosOldVersion
                        ' check file if between main productos and productos referenced
                        If String.IsNullOrWhiteSpace(newVersion) OrElse Not archivo.Nombre.Contains($"{programCode}.exe") Then
                            ' Names are matched exactly and case-sensitively against the combined
                            ' list, and a single match in any product keeps the file.
                            Dim findArchivo = ArchivosVsns.Find(Function(x) x.Nombre = archivo.Nombre)
                            If findArchivo Is Nothing Then
                                ' delete file from main project folder
                                Dim fileProjectToDelete As String = String.Format("{0}\{1}", Application.StartupPath, archivo.Nombre)
                                ' Only files that resolve inside the startup folder and exist are
                                ' deleted. An exception on any delete returns False, and the files
                                ' already deleted stay deleted.
                                If IsInsideFolder(Application.StartupPath, fileProjectToDelete) AndAlso IO.File.Exists(fileProjectToDelete) Then
                                    ' process delete file!!!!
                                    System.IO.File.Delete(fileProjectToDelete)
                                End If
                            End If
                        End If
                    Next
                    ' True means the comparison finished, even if no file needed deleting.
                    Process = True
                Else
                    Return False
                End If
                Return Process
            Catch vException As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The satellite version's installation from the products service. A service failure is
        ''' thrown to the caller; GetURLBySatelliteVersion returns Nothing instead.
        ''' </summary>
        Private Shared Function GetInstalacionFromService(ByVal Satellite As String, ByVal Version As String) As ProductsService.CLS_InstalacionInfo
            Using oService As New ProductsService.Service
                oService.AuthSoapHdValue = New ProductsService.AuthSoapHd
                oService.AuthSoapHdValue.UserName = CLS_Encryption.Encrypt(WebServiceUser)
                oService.AuthSoapHdValue.Password = CLS_Encryption.Encrypt(WebServicePass)
                Return oService.GetInstalacion(Satellite, Version)
            End Using
        End Function

        ''' <summary>
        ''' Reports whether filePath resolves to a location under baseFolder. Any path error from
        ''' GetFullPath gives False.
        ''' </summary>
        Private Shared Function IsInsideFolder(ByVal baseFolder As String, ByVal filePath As String) As Boolean
            Try
                ' The base is normalized to end with exactly one separator, so "C:\App" cannot
                ' match a path such as "C:\AppOther\x.dll".
                Dim basePath As String = IO.Path.GetFullPath(baseFolder).TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
                Dim fullPath As String = IO.Path.GetFullPath(filePath)
                ' GetFullPath has already resolved ".." segments, so a name such as "..\x.dll"
                ' falls outside the base and gives False. The case-insensitive comparison fits
                ' Windows paths.
                Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
            Catch ex As Exception
                Return False
            End Try
        End Function

#End Region

    End Class
End Namespace
