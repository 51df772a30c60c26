' Creates project databases on SQL Server, prepares them with embedded scripts, and turns
' dbPROJECTS rows into CLS_ProjectInfo objects. The creation methods connect to master, run CREATE
' DATABASE, wait until the new database accepts connections, and then run an optional initial
' script against it. Each verification method comes in a pair: the server, database, user and
' password overload builds a connection string with SqlHelper.BuildSQLConnectionString and hands
' it to the connection-string overload, which runs the scripts. GetProjects loads rows by license
' serial and maps each one through GetEntityObjectDecrypt, while GetEntityObject maps the same
' columns as stored.
#Region " Imports "

Imports System.Text
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

#End Region

Namespace CHK_NET.DataLayer

    ''' <summary>
    ''' The class has no fields, so each method works only from its arguments and from the global
    ''' configuration objects it reads. Calls on one instance do not affect each other.
    ''' </summary>
    Public Class CLS_Project

#Region " Methods "

        ''' <summary>
        ''' Returns True only when the database was created, accepted a connection, and ran the
        ''' script if one was given. On any failure the error is shown in a message box and the
        ''' function ends without a Return, so VB returns False and the caller gets no exception.
        ''' </summary>
        Public Function CreateProjectDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String, ByVal InitialScript As String) As Boolean

            ' _Cnn_PRM points at master for the CREATE, _Cnn_EBK points at the new database for
            ' the initial script, and _Cnn_TMP is used only to probe whether the new database is
            ' reachable yet.
            Dim _Cnn_PRM As New SqlConnection()
            Dim _Cnn_EBK As New SqlConnection()
            Dim _Cnn_TMP As New SqlConnection()


            ' VB string comparison treats Nothing as equal to "", so a Nothing UserName also takes
            ' the integrated-security branch.
            If UserName <> "" Then
                _Cnn_PRM.ConnectionString = String.Format("server={0};uid={1};pwd={2};database=master", Server, UserName, Password)
                _Cnn_EBK.ConnectionString = String.Format("server={0};uid={1};pwd={2};database={3}", Server, UserName, Password, Database)
            Else
                _Cnn_PRM.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog=master; Server={0}", Server)
                _Cnn_EBK.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog={0}; Server={1}", Database, Server)
            End If

            Try

                Dim _Cmd As New SqlCommand()

                _Cmd.Connection = _Cnn_PRM
                _Cmd.Connection.Open()
                ' Doubling every ] keeps the name inside the bracketed identifier. For example,
                ' a]b becomes [a]]b]. Nothing is turned into an empty name. The collation is
                ' always SQL_Latin1_General_CP1_CI_AS, whatever the server default is.
                _Cmd.CommandText = String.Format("CREATE DATABASE [{0}] COLLATE SQL_Latin1_General_CP1_CI_AS", If(Database, "").Replace("]", "]]"))
                _Cmd.ExecuteNonQuery()

                ' The master connection is closed before probing, so only the probe connection is
                ' open while the loop waits.
                _Cmd.Connection.Close()


                If UserName <> "" Then
                    ' This builds the same connection string as _Cnn_EBK, but on a separate object
                    ' that is used only for the probe.
                    _Cnn_TMP.ConnectionString = String.Format("server={0};uid={1};pwd={2};database={3}", Server, UserName, Password, Database)
                Else
                    _Cnn_TMP.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog={0}; Server={1}", Database, Server)
                End If

                ' This retries until the new database accepts a connection, because it may not be
                ' reachable right after CREATE DATABASE. A failed open is swallowed and tried
                ' again after a short pause. Once the connection timeout has passed, the last
                ' error is raised.
                Dim _Deadline As DateTime = Now.AddSeconds(_Cnn_TMP.ConnectionTimeout)
                ' With the usual default ConnectionTimeout of 15 seconds, the deadline is 15
                ' seconds after the loop starts. A single failed Open can itself take up to that
                ' timeout, so the total wait can run longer than 15 seconds.
                Do
                    Try
                        _Cnn_TMP.Open()
                        _Cnn_TMP.Close()
                        Exit Do

                    Catch ex As Exception
                        _Cnn_TMP.Close()
                        ' A bare Throw rethrows the caught exception unchanged. The outer Catch
                        ' then shows its message and the function returns False.
                        If Now >= _Deadline Then Throw
                        Threading.Thread.Sleep(1000)
                    Finally
                        ' This runs on every way out of the inner Try, including Exit Do, so no
                        ' probe attempt leaves the connection open.
                        If _Cnn_TMP.State = ConnectionState.Open Then _Cnn_TMP.Close()
                    End Try

                Loop

                _Cnn_TMP.Close()


                ' When the script is Nothing or empty, this step is skipped and the method still
                ' returns True once the database is reachable.
                If Not String.IsNullOrEmpty(InitialScript) Then

                    _Cmd.Connection = _Cnn_EBK

                    _Cmd.Connection.Open()
                    ' The whole script goes to the server as a single command batch, so it cannot
                    ' rely on GO separators, which only client tools understand.
                    _Cmd.CommandText = InitialScript
                    _Cmd.ExecuteNonQuery()
                    _Cmd.Connection.Close()

                End If

                Return True

            Catch ex As Exception

                ' The message box blocks until the user closes it. After that the Finally runs and
                ' the caller gets False.
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                If _Cnn_PRM.State = ConnectionState.Open Then _Cnn_PRM.Close()
                If _Cnn_EBK.State = ConnectionState.Open Then _Cnn_EBK.Close()

            End Try
        End Function

        ''' <summary>
        ''' Does the same steps as CreateProjectDatabase but always uses integrated security for
        ''' master, the probe and the script, so it never takes SQL login credentials.
        ''' </summary>
        Public Function CreateProjectDatabaseWithWindowsAuth(ByVal Server As String, ByVal Database As String, ByVal InitialScript As String) As Boolean
            Dim _Cnn_PRM As New SqlConnection()
            Dim _Cnn_EBK As New SqlConnection()
            Dim _Cnn_TMP As New SqlConnection()

            _Cnn_PRM.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog=master; Server={0}", Server)
            _Cnn_EBK.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog={0}; Server={1}", Database, Server)

            Try

                Dim _Cmd As New SqlCommand()

                _Cmd.Connection = _Cnn_PRM
                _Cmd.Connection.Open()
                _Cmd.CommandText = String.Format("CREATE DATABASE [{0}] COLLATE SQL_Latin1_General_CP1_CI_AS", If(Database, "").Replace("]", "]]"))
                _Cmd.ExecuteNonQuery()
                _Cmd.Connection.Close()

                _Cnn_TMP.ConnectionString = String.Format("Persist Security Info=False; Integrated Security=True; Initial Catalog={0}; Server={1}", Database, Server)

                ' This is the same deadline loop as in CreateProjectDatabase: a failed open is
                ' retried once a second until ConnectionTimeout seconds have passed, and after
                ' that the error is rethrown.
                Dim _Deadline As DateTime = Now.AddSeconds(_Cnn_TMP.ConnectionTimeout)
                Do
                    Try
                        _Cnn_TMP.Open()
                        _Cnn_TMP.Close()
                        Exit Do
                    Catch ex As Exception
                        _Cnn_TMP.Close()
                        If Now >= _Deadline Then Throw
                        Threading.Thread.Sleep(1000)
                    Finally
                        If _Cnn_TMP.State = ConnectionState.Open Then _Cnn_TMP.Close()
                    End Try
                Loop

                _Cnn_TMP.Close()

                If Not String.IsNullOrEmpty(InitialScript) Then

                    _Cmd.Connection = _Cnn_EBK

                    _Cmd.Connection.Open()
                    _Cmd.CommandText = InitialScript
                    _Cmd.ExecuteNonQuery()
                    _Cmd.Connection.Close()

                End If

                Return True

            Catch ex As Exception

                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                If _Cnn_PRM.State = ConnectionState.Open Then _Cnn_PRM.Close()
                If _Cnn_EBK.State = ConnectionState.Open Then _Cnn_EBK.Close()

            End Try
        End Function

        ''' <summary>
        ''' A failure in the inner overload already carries this prefix, so wrapping it again here
        ''' gives a message with the prefix twice. A failure while building the connection string
        ''' gets the prefix once.
        ''' </summary>
        Public Function EbookVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                EbookVerificationScript(LORVAVEX.EVRERA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))
                Return True

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ProjectConfiguration.EbookVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

        End Function

        ''' <summary>
        ''' Runs six resource scripts in a fixed order, passing 999 as the third argument to each.
        ''' If one fails, the later ones do not run and the earlier ones are not undone. The caller
        ''' receives a new exception whose message carries the prefix.
        ''' </summary>
        Public Function EbookVerificationScript(ByVal ConnectionString As String) As Boolean
            Try

                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.SCRIPTGENERAL_EBOOK, ConnectionString, 999)
                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.usp_CLS_IDRELACIONAL_GUARDAR, ConnectionString, 999)
                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.usp_CLS_IDRELACIONAL_ACTUALIZAR, ConnectionString, 999)

                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.UTILfn_SPLIT, ConnectionString, 999)
                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.Usp_GetLogoFileData, ConnectionString, 999)

                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.usp_GetFileAttach, ConnectionString, 999)

                Return True
            Catch ex As Exception

                Dim msg As String = String.Format("CLS_ProjectConfiguration.EbookVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

        End Function

        ''' <summary>
        ''' Unlike the other verification pairs, this pair has no Try/Catch, so exceptions from
        ''' building the string or running the SQL reach the caller unwrapped.
        ''' </summary>
        Public Function FinaleBookVerificationStruct(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Return FinaleBookVerificationStruct(LORVAVEX.EVRERA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))
        End Function
        ''' <summary>
        ''' Runs the SQL text returned by CLS_ProceduresDbDAL.UpdateTableShema against the given
        ''' database. It passes no third argument and returns True whenever that call does not
        ''' throw.
        ''' </summary>
        Public Function FinaleBookVerificationStruct(ByVal Connectionstring As String) As Boolean

            'update
            LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ProceduresDbDAL.UpdateTableShema(), Connectionstring)

            Return True
        End Function

        Public Function WelraviaVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                WelraviaVerificationScript(LORVAVEX.EVRERA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))
                Return True

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ProjectConfiguration.WelraviaVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try
        End Function

        ''' <summary>
        ''' Runs the general script with 99 as the third argument. Then, only when the logo file
        ''' exists, it stores the logo in the configuration record and as a file attachment.
        ''' </summary>
        Public Function WelraviaVerificationScript(ByVal ConnectionString As String) As Boolean
            Try

                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.SCRIPTGENERAL_STUDER, ConnectionString, 99)
                ' The path is relative, so it resolves against the process's current working
                ' directory, not the application folder.
                If IO.File.Exists("logoMinetra.png") Then
                    Dim _mtd As CoreFoundation.Welravia.DataLayer.CLS_CONFIG99 = New CoreFoundation.Welravia.DataLayer.CLS_CONFIG99 With {.ConnectionString = ConnectionString}
                    Dim logodata = _mtd.GetLogoFileData
                    ' A logo that is already stored and non-empty is left as it is, so running
                    ' this method again does not overwrite it.
                    If logodata Is Nothing OrElse logodata.Length <= 0 Then

                        Dim mtdInfo As CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = _mtd.GetConfig("")
                        ' Only a configuration record with Id above zero is updated. When
                        ' GetConfig returns Nothing or an Id of zero, the logo data is not
                        ' written.
                        If Not mtdInfo Is Nothing AndAlso mtdInfo.Id > 0 Then
                            mtdInfo.LogoFileData = PROCNASA.BusinessLayer.CLS_FileAccess.GetFileAsByteArray("logoMinetra.png")
                            _mtd.Update(mtdInfo)
                        End If

                    End If

                    ' This step depends on the global configuration having a
                    ' SystemConnectionString. The ConnectionString argument is not handed to
                    ' CLS_FileAttach here.
                    If Not PROCNASA.GLOBAL.CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then

                        Dim mtdFile = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_FileAttach
                        Dim mtdInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo = mtdFile.GetFileAttach("LogoMinetra", 1, False)
                        ' A new attachment is inserted only when the lookup finds nothing or finds
                        ' a record with Id zero or below. An attachment with a positive Id is left
                        ' as it is.
                        If mtdInfo Is Nothing OrElse mtdInfo.Id <= 0 Then

                            ' A Nothing result is replaced by a new object, so the property
                            ' assignments below always have an instance to fill.
                            If mtdInfo Is Nothing Then mtdInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_FileAttachInfo

                            mtdInfo.AttachDate = Now
                            mtdInfo.ContentType = "png"
                            mtdInfo.FileData = LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.GetFileAsByteArray("logoMinetra.png")
                            mtdInfo.FileName = "LogoMinetra.png"
                            ' FileSize is the byte count of the data just read, so it always
                            ' matches FileData. ContentType is stored as the bare extension png.
                            mtdInfo.FileSize = mtdInfo.FileData.Length
                            ' IdSec 1 and ProgramSec LogoMinetra are the same keys used in the
                            ' GetFileAttach lookup above, so a later run finds this record and
                            ' skips the insert.
                            mtdInfo.IdSec = 1
                            mtdInfo.ProgramSec = "LogoMinetra"

                            mtdFile.Insert(mtdInfo)

                        End If
                    End If

                End If


                Return True
            Catch ex As Exception

                Dim msg As String = String.Format("CLS_ProjectConfiguration.WelraviaVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try
        End Function

        ''' <summary>
        ''' A failure from the inner overload reaches the caller with the prefix twice, once from
        ''' each catch.
        ''' </summary>
        Public Function PassVerificationScript(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                PassVerificationScript(LORVAVEX.EVRERA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, UserName, Password, Database))
                Return True
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ProjectConfiguration.PassVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try
        End Function

        ''' <summary>
        ''' Runs a single resource script with no third argument and returns True if it does not
        ''' throw.
        ''' </summary>
        Public Function PassVerificationScript(ByVal ConnectionString As String) As Boolean
            Try

                LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(My.Resources.SCRIPTGENERAL_PASS, ConnectionString)
                Return True
            Catch ex As Exception

                Dim msg As String = String.Format("CLS_ProjectConfiguration.PassVerificationScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try
        End Function

        ''' <summary>
        ''' Maps one dbPROJECTS row column by column and takes the credential columns exactly as
        ''' stored. The CONFIG columns fill the Welravia properties. Any failure, such as a missing
        ''' column or a DBNull that CStr, CInt or CDate cannot convert, is replaced by one generic
        ''' exception without the original detail.
        ''' </summary>
        Public Function GetEntityObject(ByVal row As DataRow) As CLS_ProjectInfo
            Dim info As New CLS_ProjectInfo

            Try
                With info
                    .Id = CInt(row("PROJECTID"))
                    .ConfigurationName = CStr(row("PROJECTNAME"))
                    .ProjectKey = CStr(row("PROJECTKEY"))
                    .CreationDate = CDate(row("FHA_ALTA"))

                    .EbookDatabase = CStr(row("EBOOKDATABASE"))
                    .EbookPassword = CStr(row("EBOOKPASSWORD"))
                    .EbookServer = CStr(row("EBOOKSERVER"))
                    .EbookUser = CStr(row("EBOOKUSER"))

                    .PasswordDatabase = CStr(row("PASSWORDDATABASE"))
                    .PasswordPassword = CStr(row("PASSWORDPASSWORD"))
                    .PasswordServer = CStr(row("PASSWORDSERVER"))
                    .PasswordUser = CStr(row("PASSWORDUSER"))

                    .WelraviaDatabase = CStr(row("CONFIGDATABASE"))
                    .WelraviaPassword = CStr(row("CONFIGPASSWORD"))
                    .WelraviaServer = CStr(row("CONFIGSERVER"))
                    .WelraviaUser = CStr(row("CONFIGUSER"))

                    .MinetraDatabase = CStr(row("MINETRADATABASE"))
                    .MinetraPassword = CStr(row("MINETRAPASSWORD"))
                    .MinetraServer = CStr(row("MINETRASERVER"))
                    .MinetraUser = CStr(row("MINETRAUSER"))

                    .LicenseSerial = CStr(row("LICENSESERIAL"))
                    .LicenseObjectId = CStr(row("LICENSEOBJECTID"))
                    .Exe_Version = CStr(row("EXE_VERSION"))
                    .Consecutivo = CInt(row("CONSECUTIVO"))
                End With

                Return info

            Catch ex As Exception
                Throw New Exception("No recibi ningun dato.")
            End Try
        End Function

        Public Function UpdateVersion(ByVal ProjectId As Integer, ByVal Version As String) As Integer

            Try
                Dim sSQL As New StringBuilder()

                sSQL.Append("UPDATE dbPROJECTS SET ")
                ' Single quotes are doubled, so 1.0'b becomes '1.0''b'. Nothing is written as an
                ' empty version.
                sSQL.AppendFormat("EXE_VERSION = '{0}' ", If(Version, "").Replace("'", "''"))
                ' ProjectId is an Integer, so it is formatted straight into the text without
                ' quotes.
                sSQL.AppendFormat("WHERE PROJECTID = {0}; SELECT @@ROWCOUNT", ProjectId)

                ' The connection string comes from PROCNASA.GLOBAL.CONFIG_CORP, while GetProjects
                ' reads it from LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.
                Return CInt(SqlHelper.ExecuteScalar(sSQL.ToString, PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString))

            Catch ex As Exception
                Throw New Exception(String.Format("UpdateVersion: {0}", ex.Message))
            End Try



        End Function

        ''' <summary>
        ''' Returns an empty list, never Nothing, when no row has the serial or the query gives back
        ''' no table.
        ''' </summary>
        Public Function GetProjects(ByVal SerialKey As String) As List(Of CLS_ProjectInfo)

            Try
                Dim list As New List(Of CLS_ProjectInfo)
                Dim sSQL As New StringBuilder()
                ' The column name is fixed text filled in through the format string. Quotes in the
                ' serial are doubled, and a Nothing serial matches rows whose LICENSESERIAL is
                ' empty.
                sSQL.AppendFormat("SELECT * FROM dbPROJECTS WHERE {0} = '{1}'", "LICENSESERIAL", If(SerialKey, "").Replace("'", "''"))

                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sSQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)


                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                    For Each dr As DataRow In dt.Rows
                        ' One row that fails to map stops the whole call. Its generic message
                        ' arrives wrapped with the GetProjects prefix, and no partial list is
                        ' returned.
                        list.Add(Me.GetEntityObjectDecrypt(dr))
                    Next

                End If

                Return list

            Catch ex As Exception
                Throw New Exception(String.Format("GetProjects: {0}", ex.Message))
            End Try


        End Function

        ''' <summary>
        ''' Matches GetEntityObject except that the sixteen server, database, user and password
        ''' columns go through CLS_AES.Decrypt. The identity, license, version and Consecutivo
        ''' columns are read as stored, and any failure becomes the same generic exception.
        ''' </summary>
        Public Function GetEntityObjectDecrypt(ByVal row As DataRow) As CLS_ProjectInfo
            Dim info As New CLS_ProjectInfo

            Try
                With info
                    .Id = CInt(row("PROJECTID"))
                    .ConfigurationName = CStr(row("PROJECTNAME"))
                    .ProjectKey = CStr(row("PROJECTKEY"))
                    .CreationDate = CDate(row("FHA_ALTA"))

                    .EbookDatabase = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("EBOOKDATABASE")))
                    .EbookPassword = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("EBOOKPASSWORD")))
                    .EbookServer = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("EBOOKSERVER")))
                    .EbookUser = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("EBOOKUSER")))

                    .PasswordDatabase = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("PASSWORDDATABASE")))
                    .PasswordPassword = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("PASSWORDPASSWORD")))
                    .PasswordServer = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("PASSWORDSERVER")))
                    .PasswordUser = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("PASSWORDUSER")))

                    .WelraviaDatabase = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("CONFIGDATABASE")))
                    .WelraviaPassword = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("CONFIGPASSWORD")))
                    .WelraviaServer = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("CONFIGSERVER")))
                    .WelraviaUser = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("CONFIGUSER")))

                    .MinetraDatabase = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("MINETRADATABASE")))
                    .MinetraPassword = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("MINETRAPASSWORD")))
                    .MinetraServer = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("MINETRASERVER")))
                    .MinetraUser = PROCNASA.Components.CLS_AES.Decrypt(CStr(row("MINETRAUSER")))

                    .LicenseSerial = CStr(row("LICENSESERIAL"))
                    .LicenseObjectId = CStr(row("LICENSEOBJECTID"))
                    .Exe_Version = CStr(row("EXE_VERSION"))
                    .Consecutivo = CInt(row("CONSECUTIVO"))
                End With

                Return info

            Catch ex As Exception
                Throw New Exception("No recibi ningun dato.")
            End Try
        End Function
#End Region

    End Class

End Namespace
