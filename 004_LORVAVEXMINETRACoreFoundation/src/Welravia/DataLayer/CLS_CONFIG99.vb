' Reads and writes configuration rows in the table dbCONFIG99, mapping their columns to and from
' CLS_WelraviaConfigurationInfo. Reads go through SqlHelper.ExecuteDatatable using the connection
' string picked up from the global CONFIG at construction. Both lookup overloads hand the fetched
' row to GetConfig(Row), and the user-specific lookup falls back to the unfiltered one when no row
' matches. Insert and Update build parameterised commands whose column lists include the two
' binary columns only when the entity carries them. When SqlHelper tracks a shared connection for
' this connection string, they join its transaction and leave cleanup to the owner. Smaller
' helpers fetch the two binary columns on their own, and UpdateTrainingProject and
' UpdateOptionTypeId run statements with no WHERE clause, so they rewrite every row in the table.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.Data.SqlClient


Namespace Welravia.DataLayer

    ''' <summary>
    ''' Holds no state beyond the connection string. Each call either opens its own connection or
    ''' borrows a shared one, so an instance can be created for each use.
    ''' </summary>
    Public Class CLS_CONFIG99
        ''' <summary>
        ''' Backing field for ConnectionString. The constructor fills it from the global config, and
        ''' every query and command in the class reads it through the property.
        ''' </summary>
        Private m_ConnectionString As String

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' When the global CONFIG is Nothing, the connection string stays Nothing until a caller
        ''' assigns ConnectionString.
        ''' </summary>
        Public Sub New()
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
                m_ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Returns the first row the server yields for SELECT TOP 1 with no ORDER BY, so when the
        ''' table holds several rows the server decides which one comes back. The result is Nothing
        ''' when the table is empty or ExecuteDatatable returns Nothing. Errors are written to the
        ''' console and rethrown.
        ''' </summary>
        Public Function GetConfig() As CLS_WelraviaConfigurationInfo
            Dim Config As CLS_WelraviaConfigurationInfo = Nothing

            Try

                Dim Str As String = String.Format("SELECT TOP 1 * FROM {0};", "dbCONFIG99")
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(Str, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    ' The row is handed to the DataRow overload, which does all the
                    ' column-to-property mapping.
                    Config = GetConfig(DT.Rows(0))
                    Return Config
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_CONFIG99.GetConfig: " & ex.Message)
                Throw ex
            End Try

            Return Config
        End Function

        ''' <summary>
        ''' Looks for the row whose UserName equals the given name. A null or empty name, or a name
        ''' with no matching row, falls through to the parameterless GetConfig, so the caller gets
        ''' the general first row rather than Nothing. For example, a name with no row of its own
        ''' returns the same result as GetConfig().
        ''' </summary>
        Public Function GetConfig(UserName As String) As CLS_WelraviaConfigurationInfo
            Dim Config As CLS_WelraviaConfigurationInfo = Nothing

            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    ' Each single quote is doubled, so a name such as x'y is sent as 'x''y' and
                    ' stays inside the string literal.
                    Dim Str As String = String.Format("SELECT TOP 1 * FROM {0} where {1} = '{2}';", "dbCONFIG99", "UserName", UserName.Replace("'", "''"))
                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(Str, ConnectionString)

                    If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                        Config = GetConfig(DT.Rows(0))
                        Return Config
                    Else
                        ' No row carries this user name, so the general first row is used instead.
                        Config = GetConfig()
                    End If
                Else
                    Config = GetConfig()
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_CONFIG99.GetConfig: " & ex.Message)
                Throw ex
            End Try

            Return Config
        End Function


        ''' <summary>
        ''' Builds a new CLS_WelraviaConfigurationInfo from one dbCONFIG99 row. Text columns go
        ''' through ToString().Trim(), so a DBNull becomes an empty string. Numeric and flag columns
        ''' are guarded with IsDBNull and fall back to fixed defaults. Image and LogoFileData are
        ''' never filled here, so callers that need the binary data use GetImageData and
        ''' GetLogoFileData. Any failure, including a column missing from the row, reaches the
        ''' caller as a plain Exception whose message is prefixed with the method name.
        ''' </summary>
        Public Function GetConfig(Row As DataRow) As CLS_WelraviaConfigurationInfo
            Dim Config As CLS_WelraviaConfigurationInfo = Nothing

            Try
                If Row IsNot Nothing Then
                    Config = New CLS_WelraviaConfigurationInfo()
                    With Config
                        If Not IsDBNull(Row("id")) Then
                            ' When id is null, Id keeps the default value the entity was created
                            ' with.
                            .Id = Row("id")
                        End If
                        ' DBNull.ToString() yields an empty string, so a null name, address or
                        ' company arrives here as "".
                        .ClientName = Row("nombre").ToString().Trim()
                        .ClientAddress = Row("direccion").ToString().Trim()
                        .RazonSocial = Row("empresa").ToString().Trim()

                        ' Blank or null values are skipped, which leaves ImageName at whatever
                        ' CLS_WelraviaConfigurationInfo holds by default.
                        If Row("nombreimg").ToString().Trim() <> "" Then
                            .ImageName = Row("nombreimg").ToString().Trim()
                        End If

                        .SmtpServer = Row("smtpserver").ToString().Trim()
                        ' A null SMTP port maps to 0. IIf evaluates both arms, which does no harm
                        ' here because reading a DBNull cell does not throw.
                        .SmtpPort = IIf(Not IsDBNull(Row("smtpPort")), Row("smtpPort"), 0)
                        .SmtpLogin = Row("smtplogin").ToString().Trim()
                        .SmtpPass = Row("smtppass").ToString().Trim()
                        ' AndAlso stops before the comparison when the column is null, so a null
                        ' reads as False. Otherwise the flag is True only when the stored value
                        ' compares equal to "True".
                        .SmtpSSL = (Not IsDBNull(Row("SmtpSSL")) AndAlso Row("SmtpSSL") = "True")
                        .AdministratorEmail = Row("AdminEmail").ToString().Trim()
                        ' respAvisos is written by Insert and Update as the integer 1 or 0, so it
                        ' is tested against 1 rather than against "True".
                        .BackupNotification = (Not IsDBNull(Row("respAvisos")) AndAlso Row("respAvisos") = 1)
                        ' A null number of backup notification days becomes 0.
                        .BackupNotificationDays = IIf(Not IsDBNull(Row("respDias")), Row("respDias"), 0)
                        .BackupDirectory = Row("respDirect").ToString().Trim()
                        .BackupFrecuency = Row("BackupFrecuency").ToString().Trim()

                        ' Follows the same rule as ImageName: a blank or null file name leaves the
                        ' entity's default untouched.
                        If Row("LogoFileName").ToString().Trim() <> "" Then
                            .LogoFileName = Row("LogoFileName").ToString().Trim()
                        End If

                        ' Uses the same null-safe "True" test as SmtpSSL.
                        .IsProxy = (Not IsDBNull(Row("IsProxy")) AndAlso Row("IsProxy") = "True")
                        .ProxyServer = Row("ProxyServer").ToString().Trim()
                        ' A null proxy port defaults to 80, whereas a null SMTP port defaults to
                        ' 0.
                        .ProxyPort = IIf(Not IsDBNull(Row("ProxyPort")), Row("ProxyPort"), 80)
                        .ProxyDomain = Row("ProxyDomain").ToString().Trim()
                        .ProxyLogin = Row("ProxyLogin").ToString().Trim()
                        .ProxyPass = Row("ProxyPass").ToString().Trim()
                        .OptionTypeId = Row("OptionTypeId").ToString().Trim()
                        ' Uses the same null-safe "True" test as SmtpSSL and IsProxy.
                        .IsTraining = Not IsDBNull(Row("IsTraining")) AndAlso Row("IsTraining") = "True"
                        ' When LastProductionProjectId is null, the entity keeps its default
                        ' value.
                        If Not IsDBNull(Row("LastProductionProjectId")) Then
                            .LastProductionProjectId = Row("LastProductionProjectId")
                        End If
                        .UserName = Row("UserName").ToString().Trim()
                    End With
                    Return Config
                Else
                    ' This is thrown inside the Try, so the Catch below wraps it with the
                    ' method-name prefix before it reaches the caller.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim ErrorMessage = String.Format("CLS_CONFIG99.GetConfig: {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try

            Return Config
        End Function

        ''' <summary>
        ''' Adds one configuration row built from the entity. The imagen and LogoFileData columns
        ''' appear in the statement only when the entity's value is not Nothing; otherwise they are
        ''' left out and the table decides what they hold. Errors are rethrown as a new Exception
        ''' whose message is prefixed with the method name.
        ''' </summary>
        Public Function Insert(ConfigurationInfo As CLS_WelraviaConfigurationInfo) As Integer
            Dim SqlConn As SqlConnection = Nothing
            Dim SqlCmd As SqlCommand = Nothing
            ' Lets Finally decide whether this call owns the connection. It becomes True only when
            ' SqlHelper returned a shared connection and transaction.
            Dim IsInTransaction As Object = False
            Dim Connections As Tuple(Of SqlConnection, SqlTransaction) = Nothing
            Try
                ' When SqlHelper tracks connections and has one for this connection string, the
                ' command reuses that connection and its transaction. Otherwise SqlConn stays
                ' Nothing and a private connection is opened just below.
                If SqlHelper.CHKConnections IsNot Nothing Then
                    Connections = SqlHelper.GetCHKConnections(ConnectionString)
                    If Connections IsNot Nothing Then
                        SqlConn = Connections.Item1
                        IsInTransaction = True
                    End If
                End If
                ' This is the fallback path: the connection is opened by this call alone and is
                ' closed and disposed in Finally.
                If SqlConn Is Nothing Then
                    SqlConn = New SqlConnection(ConnectionString)
                    SqlConn.Open()
                End If

                SqlCmd = New SqlCommand()
                SqlCmd.Connection = SqlConn
                ' A command that runs on a connection with a pending local transaction must be
                ' enlisted in that transaction, so Item2 is attached whenever the shared
                ' connection is used.
                If Connections IsNot Nothing Then
                    SqlCmd.Transaction = Connections.Item2
                End If
                SqlCmd.CommandType = CommandType.Text

                With ConfigurationInfo
                    ' The four placeholders add column names and parameter names for the two
                    ' binary columns in matching order. For example, with Image set and
                    ' LogoFileData Nothing, {0} becomes "imagen, ", {2} becomes "@imagen, ", and
                    ' {1} and {3} stay empty.
                    SqlCmd.CommandText = String.Format("INSERT INTO dbCONFIG99 (nombre, direccion, empresa, nombreimg, LogoFileName, {0}{1}smtpserver, smtpport, smtplogin, smtppass, adminemail, respavisos, respdias, respdirect, BackupFrecuency, smtpssl, isproxy, proxyserver, proxyport, proxydomain, proxylogin, proxypass, optiontypeid, istraining, username) values(@nombre, @direccion, @empresa, @nombreimg, @LogoFileName, {2}{3}@smtpserver, @smtpport, @smtplogin, @smtppass, @adminemail, @respavisos, @respdias, @respdirect, @BackupFrecuency, @smtpssl, @isproxy, @proxyserver, @proxyport, @proxydomain, @proxylogin, @proxypass, @optiontypeid, @istraining, @username);", IIf(.Image IsNot Nothing, "imagen, ", ""),
                                                                            IIf(.LogoFileData IsNot Nothing, "LogoFileData, ", ""),
                                                                            IIf(.Image IsNot Nothing, "@imagen, ", ""),
                                                                            IIf(.LogoFileData IsNot Nothing, "@LogoFileData, ", ""))
                    ' Parameters are declared first and given values further down. Each value is
                    ' later looked up by the name it was declared with here.
                    SqlCmd.Parameters.Add(New SqlParameter("@nombre", SqlDbType.NVarChar, 150, "nombre"))
                    SqlCmd.Parameters.Add(New SqlParameter("@direccion", SqlDbType.NVarChar, 150, "direccion"))
                    SqlCmd.Parameters.Add(New SqlParameter("@empresa", SqlDbType.NVarChar, 150, "empresa"))
                    SqlCmd.Parameters.Add(New SqlParameter("@nombreimg", SqlDbType.NVarChar, 150, "nombreimg"))

                    If .Image IsNot Nothing Then
                        ' Integer.MaxValue as the size keeps the image from being cut short by a
                        ' declared length limit. The parameter is declared only when the matching
                        ' column was added to the statement.
                        SqlCmd.Parameters.Add(New SqlParameter("@imagen", SqlDbType.VarBinary, Integer.MaxValue, "imagen"))
                    End If

                    SqlCmd.Parameters.Add(New SqlParameter("@smtpserver", SqlDbType.NVarChar, 100, "smtpserver"))
                    ' For Int and Bit parameters the size argument does not affect the value sent.
                    ' The last argument only names a source column, which data adapters use and
                    ' ExecuteNonQuery ignores.
                    SqlCmd.Parameters.Add(New SqlParameter("@smtpport", SqlDbType.Int, 100, "smtpport"))
                    SqlCmd.Parameters.Add(New SqlParameter("@smtplogin", SqlDbType.NVarChar, 50, "smtplogin"))
                    SqlCmd.Parameters.Add(New SqlParameter("@smtppass", SqlDbType.NVarChar, 50, "smtppass"))
                    SqlCmd.Parameters.Add(New SqlParameter("@adminemail", SqlDbType.NVarChar, 300, "adminemail"))
                    SqlCmd.Parameters.Add(New SqlParameter("@respavisos", SqlDbType.Int, 100, "respavisos"))
                    SqlCmd.Parameters.Add(New SqlParameter("@respdias", SqlDbType.Int, 100, "respdias"))
                    SqlCmd.Parameters.Add(New SqlParameter("@respdirect", SqlDbType.NVarChar, 100, "respdirect"))
                    SqlCmd.Parameters.Add(New SqlParameter("@BackupFrecuency", SqlDbType.Int, 100, "BackupFrecuency"))
                    SqlCmd.Parameters.Add(New SqlParameter("@smtpssl", SqlDbType.Bit, 100, "smtpssl"))
                    SqlCmd.Parameters.Add(New SqlParameter(String.Format("@{0}", "LogoFileName"), SqlDbType.NVarChar, 500, "LogoFileName"))

                    ' This must use the same Nothing test as the format arguments above, so that
                    ' the @LogoFileData placeholder and its parameter appear together or not at
                    ' all.
                    If .LogoFileData IsNot Nothing Then
                        SqlCmd.Parameters.Add(New SqlParameter(String.Format("@{0}", "LogoFileData"), SqlDbType.VarBinary, Integer.MaxValue, "LogoFileData"))
                    End If

                    SqlCmd.Parameters.Add(New SqlParameter("@isproxy", SqlDbType.Bit, 100, "isproxy"))
                    SqlCmd.Parameters.Add(New SqlParameter("@proxyserver", SqlDbType.NVarChar, 100, "proxyserver"))
                    SqlCmd.Parameters.Add(New SqlParameter("@proxyport", SqlDbType.Int, 100, "proxyport"))
                    SqlCmd.Parameters.Add(New SqlParameter("@proxydomain", SqlDbType.NVarChar, 100, "proxydomain"))
                    SqlCmd.Parameters.Add(New SqlParameter("@proxylogin", SqlDbType.NVarChar, 50, "proxylogin"))
                    SqlCmd.Parameters.Add(New SqlParameter("@proxypass", SqlDbType.NVarChar, 50, "proxypass"))
                    SqlCmd.Parameters.Add(New SqlParameter("@istraining", SqlDbType.Bit, 100, "istraining"))
                    SqlCmd.Parameters.Add(New SqlParameter("@lastproductionprojectid", SqlDbType.Int, 100, "LastProductionProjectId"))
                    SqlCmd.Parameters.Add(New SqlParameter("@optiontypeid", SqlDbType.Int, 100, "optiontypeid"))
                    SqlCmd.Parameters.Add(New SqlParameter("@username", SqlDbType.NVarChar, 50, "username"))

                    SqlCmd.Parameters("@nombre").Value = .ClientName
                    SqlCmd.Parameters("@direccion").Value = .ClientAddress
                    SqlCmd.Parameters("@empresa").Value = .RazonSocial
                    SqlCmd.Parameters("@nombreimg").Value = .ImageName

                    If .Image IsNot Nothing Then
                        SqlCmd.Parameters("@imagen").Value = .Image
                    End If

                    SqlCmd.Parameters("@smtpserver").Value = .SmtpServer
                    SqlCmd.Parameters("@smtpPort").Value = .SmtpPort
                    SqlCmd.Parameters("@smtplogin").Value = .SmtpLogin
                    SqlCmd.Parameters("@smtppass").Value = .SmtpPass
                    SqlCmd.Parameters("@adminemail").Value = .AdministratorEmail
                    ' BackupNotification is stored as 1 or 0, which matches the "= 1" test in
                    ' GetConfig(Row).
                    SqlCmd.Parameters("@respavisos").Value = IIf(.BackupNotification, 1, 0)
                    SqlCmd.Parameters("@respdias").Value = .BackupNotificationDays
                    SqlCmd.Parameters("@respdirect").Value = .BackupDirectory
                    SqlCmd.Parameters("@BackupFrecuency").Value = .BackupFrecuency
                    SqlCmd.Parameters("@smtpssl").Value = .SmtpSSL
                    SqlCmd.Parameters("@isproxy").Value = .IsProxy
                    SqlCmd.Parameters("@proxyserver").Value = .ProxyServer
                    SqlCmd.Parameters("@proxyport").Value = .ProxyPort
                    SqlCmd.Parameters("@proxydomain").Value = .ProxyDomain
                    SqlCmd.Parameters("@proxylogin").Value = .ProxyLogin
                    SqlCmd.Parameters("@proxypass").Value = .ProxyPass
                    SqlCmd.Parameters("@istraining").Value = .IsTraining
                    SqlCmd.Parameters("@lastproductionprojectid").Value = .LastProductionProjectId
                    SqlCmd.Parameters("@optiontypeid").Value = .OptionTypeId
                    SqlCmd.Parameters("@username").Value = .UserName
                    SqlCmd.Parameters(String.Format("@{0}", "LogoFileName")).Value = .LogoFileName

                    If .LogoFileData IsNot Nothing Then
                        SqlCmd.Parameters(String.Format("@{0}", "LogoFileData")).Value = .LogoFileData
                    End If

                    SqlCmd.ExecuteNonQuery()
                End With

            Catch ex As Exception
                Dim ErrorMessage = String.Format("CLS_CONFIG99.Insert: {0}", ex.Message)
                Throw New Exception(ErrorMessage)
            Finally
                ' Only a connection that this call opened is closed and disposed. A shared
                ' connection stays open so the transaction that owns it can keep using it.
                If Not IsInTransaction Then
                    If SqlConn IsNot Nothing Then SqlConn.Close()
                    If SqlCmd IsNot Nothing Then SqlCmd.Dispose()
                    If SqlConn IsNot Nothing Then SqlConn.Dispose()
                End If
            End Try
        End Function


        ''' <summary>
        ''' Overwrites the row whose id equals ConfigurationInfo.Id with the entity's fields. imagen
        ''' and LogoFileData are set only when the entity's value is not Nothing, so passing Nothing
        ''' keeps the stored binary data instead of clearing it. Connection sharing, transaction
        ''' enlistment and cleanup work the same way as in Insert.
        ''' </summary>
        Public Function Update(ConfigurationInfo As CLS_WelraviaConfigurationInfo) As Integer
            Dim SqlConn As SqlConnection = Nothing
            Dim SqlCmd As SqlCommand = Nothing
            Dim IsInTransaction As Object = False
            Dim Connections As Tuple(Of SqlConnection, SqlTransaction) = Nothing
            Try

                If SqlHelper.CHKConnections IsNot Nothing Then
                    Connections = SqlHelper.GetCHKConnections(ConnectionString)
                    If Connections IsNot Nothing Then
                        SqlConn = Connections.Item1
                        IsInTransaction = True
                    End If
                End If
                If SqlConn Is Nothing Then
                    SqlConn = New SqlConnection(Me.ConnectionString)
                    SqlConn.Open()
                End If

                SqlCmd = New SqlCommand()
                With SqlCmd
                    .Connection = SqlConn
                    ' Same enlistment rule as in Insert: a command on the shared connection has to
                    ' carry its pending transaction.
                    If Connections IsNot Nothing Then
                        .Transaction = Connections.Item2
                    End If

                    .CommandType = CommandType.Text
                    ' The id is written into the WHERE clause as text. If no row has that id,
                    ' nothing changes and no error is raised. For example, for id 3 with only
                    ' LogoFileData set, the SET list gains "LogoFileData = @LogoFileData, " and
                    ' imagen is left untouched.
                    .CommandText = String.Format("UPDATE dbCONFIG99 SET nombre = @nombre, direccion = @direccion, empresa = @empresa, nombreimg = @nombreimg, LogoFileName = @LogoFileName, {0}{1}smtpserver = @smtpserver, smtpPort=@smtpPort, smtplogin = @smtplogin, smtppass = @smtppass, adminemail = @AdminEmail, respAvisos = @RespAvisos, RespDias = @RespDias, RespDirect = @RespDirect, BackupFrecuency = @BackupFrecuency, smtpssl = @smtpssl, IsProxy = @IsProxy, ProxyServer = @ProxyServer, ProxyPort = @ProxyPort, ProxyDomain = @ProxyDomain, ProxyLogin = @ProxyLogin, ProxyPass = @ProxyPass, OptionTypeId = @OptionTypeId, IsTraining = @IsTraining, UserName = @UserName WHERE id = {2}", IIf(ConfigurationInfo.Image IsNot Nothing, "imagen = @imagen, ", ""), IIf(ConfigurationInfo.LogoFileData IsNot Nothing, "LogoFileData = @LogoFileData, ", ""), ConfigurationInfo.Id)

                    .Parameters.Add(New SqlParameter("@nombre", SqlDbType.NVarChar, 150, "nombre"))
                    .Parameters.Add(New SqlParameter("@direccion", SqlDbType.NVarChar, 150, "direccion"))
                    .Parameters.Add(New SqlParameter("@empresa", SqlDbType.NVarChar, 150, "empresa"))
                    .Parameters.Add(New SqlParameter("@nombreimg", SqlDbType.NVarChar, 150, "nombreimg"))

                    ' Uses the same Nothing test as the SET list above, so the @imagen placeholder
                    ' and its parameter are present together or not at all.
                    If ConfigurationInfo.Image IsNot Nothing Then
                        .Parameters.Add(New SqlParameter("@imagen", SqlDbType.VarBinary, Integer.MaxValue, "imagen"))
                    End If

                    .Parameters.Add(New SqlParameter("@smtpserver", SqlDbType.NVarChar, 100, "smtpserver"))
                    .Parameters.Add(New SqlParameter("@smtpPort", SqlDbType.Int, 100, "smtpPort"))
                    .Parameters.Add(New SqlParameter("@smtplogin", SqlDbType.NVarChar, 50, "smtplogin"))
                    .Parameters.Add(New SqlParameter("@smtppass", SqlDbType.NVarChar, 50, "smtppass"))
                    .Parameters.Add(New SqlParameter("@AdminEmail", SqlDbType.NVarChar, 300, "AdminEmail"))
                    .Parameters.Add(New SqlParameter("@RespAvisos", SqlDbType.Int, 100, "RespAvisos"))
                    .Parameters.Add(New SqlParameter("@RespDias", SqlDbType.Int, 100, "RespDias"))
                    .Parameters.Add(New SqlParameter("@RespDirect", SqlDbType.NVarChar, 100, "RespDirect"))
                    .Parameters.Add(New SqlParameter("@BackupFrecuency", SqlDbType.Int, 100, "BackupFrecuency"))
                    .Parameters.Add(New SqlParameter("@smtpSSL", SqlDbType.Bit, 100, "smtpSSL"))
                    .Parameters.Add(New SqlParameter(String.Format("@{0}", "LogoFileName"), SqlDbType.NVarChar, 500, "LogoFileName"))

                    If ConfigurationInfo.LogoFileData IsNot Nothing Then
                        .Parameters.Add(New SqlParameter(String.Format("@{0}", "LogoFileData"), SqlDbType.VarBinary, Integer.MaxValue, "LogoFileData"))
                    End If

                    .Parameters.Add(New SqlParameter("@IsProxy", SqlDbType.Bit, 100, "IsProxy"))
                    .Parameters.Add(New SqlParameter("@ProxyServer", SqlDbType.NVarChar, 100, "ProxyServer"))
                    .Parameters.Add(New SqlParameter("@ProxyPort", SqlDbType.Int, 100, "ProxyPort"))
                    .Parameters.Add(New SqlParameter("@ProxyDomain", SqlDbType.NVarChar, 100, "ProxyDomain"))
                    .Parameters.Add(New SqlParameter("@ProxyLogin", SqlDbType.NVarChar, 50, "ProxyLogin"))
                    .Parameters.Add(New SqlParameter("@ProxyPass", SqlDbType.NVarChar, 50, "ProxyPass"))
                    .Parameters.Add(New SqlParameter("@IsTraining", SqlDbType.Bit, 100, "IsTraining"))
                    .Parameters.Add(New SqlParameter("@LastProductionProjectId", SqlDbType.Int, 100, "LastProductionProjectId"))
                    .Parameters.Add(New SqlParameter("@OptionTypeId", SqlDbType.Int, 100, "OptionTypeId"))
                    .Parameters.Add(New SqlParameter("@UserName", SqlDbType.NVarChar, 50, "UserName"))

                    .Parameters("@nombre").Value = ConfigurationInfo.ClientName
                    .Parameters("@direccion").Value = ConfigurationInfo.ClientAddress
                    .Parameters("@empresa").Value = ConfigurationInfo.RazonSocial
                    .Parameters("@nombreimg").Value = ConfigurationInfo.ImageName

                    If ConfigurationInfo.Image IsNot Nothing Then
                        .Parameters("@imagen").Value = ConfigurationInfo.Image
                    End If

                    .Parameters("@smtpserver").Value = ConfigurationInfo.SmtpServer
                    .Parameters("@smtpPort").Value = ConfigurationInfo.SmtpPort
                    .Parameters("@smtplogin").Value = ConfigurationInfo.SmtpLogin
                    .Parameters("@smtppass").Value = ConfigurationInfo.SmtpPass
                    .Parameters("@AdminEmail").Value = ConfigurationInfo.AdministratorEmail
                    ' Stored as 1 or 0 so that GetConfig(Row) can read it back through its "= 1"
                    ' test.
                    .Parameters("@RespAvisos").Value = IIf(ConfigurationInfo.BackupNotification, 1, 0)
                    .Parameters("@RespDias").Value = ConfigurationInfo.BackupNotificationDays
                    .Parameters("@RespDirect").Value = ConfigurationInfo.BackupDirectory
                    .Parameters("@BackupFrecuency").Value = ConfigurationInfo.BackupFrecuency
                    .Parameters("@smtpSSL").Value = ConfigurationInfo.SmtpSSL
                    .Parameters("@IsProxy").Value = ConfigurationInfo.IsProxy
                    .Parameters("@ProxyServer").Value = ConfigurationInfo.ProxyServer
                    .Parameters("@ProxyPort").Value = ConfigurationInfo.ProxyPort
                    .Parameters("@ProxyDomain").Value = ConfigurationInfo.ProxyDomain
                    .Parameters("@ProxyLogin").Value = ConfigurationInfo.ProxyLogin
                    .Parameters("@ProxyPass").Value = ConfigurationInfo.ProxyPass
                    .Parameters("@IsTraining").Value = ConfigurationInfo.IsTraining
                    .Parameters("@LastProductionProjectId").Value = ConfigurationInfo.LastProductionProjectId
                    .Parameters("@OptionTypeId").Value = ConfigurationInfo.OptionTypeId
                    .Parameters("@UserName").Value = ConfigurationInfo.UserName
                    .Parameters(String.Format("@{0}", "LogoFileName")).Value = ConfigurationInfo.LogoFileName

                    If ConfigurationInfo.LogoFileData IsNot Nothing Then
                        .Parameters(String.Format("@{0}", "LogoFileData")).Value = ConfigurationInfo.LogoFileData
                    End If

                    .ExecuteNonQuery()
                End With

            Catch ex As Exception
                Dim ErrorMessage = String.Format("CLS_CONFIG99.Update: {0}", ex.Message)
                Throw New Exception(ErrorMessage)
            Finally
                If Not IsInTransaction Then
                    If SqlConn IsNot Nothing Then SqlConn.Close()
                    If SqlCmd IsNot Nothing Then SqlCmd.Dispose()
                    If SqlConn IsNot Nothing Then SqlConn.Dispose()
                End If
            End Try
        End Function

        ''' <summary>
        ''' Returns the imagen column of the first row the server yields. The result is Nothing when
        ''' the table is empty or that cell is null. Errors are logged to the console and rethrown.
        ''' </summary>
        Public Function GetImageData() As Byte()
            Dim ImageData As Byte() = Nothing

            Try
                Dim sql As String = "select top 1 imagen from dbconfig99;"
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 AndAlso Not IsDBNull(DT.Rows(0)("imagen")) Then
                    ImageData = DT.Rows(0)("imagen")
                    Return ImageData
                End If

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_CONFIG99.GetImageData: {0}", ex.Message))
                Throw ex
            End Try

            Return ImageData
        End Function

        ''' <summary>
        ''' Follows the same contract as GetImageData, but for LogoFileData. Failures are rethrown
        ''' as a new Exception prefixed with the method name.
        ''' </summary>
        Public Function GetLogoFileData() As Byte()
            Dim LogoFileData As Byte() = Nothing

            Try
                Dim sql As String = String.Format("select top 1 {0} from dbconfig99;", "LogoFileData")
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 AndAlso Not IsDBNull(DT.Rows(0)("LogoFileData")) Then
                    LogoFileData = DT.Rows(0)("LogoFileData")
                    Return LogoFileData
                End If

            Catch ex As Exception
                Dim ErrorMessage = String.Format("CLS_CONFIG99.GetLogoFileData: {0}", ex.Message)
                Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try

            Return LogoFileData
        End Function

        ''' <summary>
        ''' Sets IsTraining to 1 and stores the given project id on every row, because the statement
        ''' has no WHERE clause. It returns True whenever ExecuteNonQuery does not throw, and any
        ''' exception reaches the caller unwrapped.
        ''' </summary>
        Public Function UpdateTrainingProject(LastProductionProjectId As Integer) As Boolean
            Dim sql As String = String.Format("UPDATE dbconfig99 SET IsTraining = 1, LastProductionProjectId = {0}", LastProductionProjectId)
            SqlHelper.ExecuteNonQuery(sql, ConnectionString)
            Return True
        End Function

        ''' <summary>
        ''' Returns OptionTypeId from whichever row the server yields first, and the scalar is
        ''' converted to Integer on return. Failures are rethrown as a new Exception that carries
        ''' only the original message.
        ''' </summary>
        Public Function GetOptionType() As Integer
            Try
                Dim sql As String = "Select OptionTypeId from dbconfig99;"
                Return SqlHelper.ExecuteScalar(sql, ConnectionString)
            Catch ex As Exception
                Dim Message As String = ex.Message
                Console.WriteLine(String.Format("Error en GetOptionType", Message))
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Sets OptionTypeId to 0 on every row of dbconfig99, since the statement has no WHERE
        ''' clause. The returned value is whatever SqlHelper.ExecuteScalar produces for that
        ''' statement.
        ''' </summary>
        Public Function UpdateOptionTypeId() As Integer
            Try
                Dim sql As String = "Update dbconfig99 set OptionTypeId=0;"
                Return SqlHelper.ExecuteScalar(sql, ConnectionString)
            Catch ex As Exception
                Dim Message As String = ex.Message
                Console.WriteLine(String.Format("Error en UpdateOptionTypeId", Message))
                Throw New Exception(Message)
            End Try
        End Function

    End Class

End Namespace
