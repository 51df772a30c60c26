' Manages the configuration of a project whose data spans an eBook database, a passwords database
' and a Welravia database, plus a Minetra database. A CLS_ProjectInfo carries each database's
' server, user, password and name. GetConnectionStringsObject or ReadAndGetConnectionStringsObject
' turns it into a CLS_Config99, which the verification, schema and backup methods then use.
' Database creation goes through the data-layer object m_ProjectDAL and drops the database again
' when a step throws; schema checks create missing tables and verify existing ones. Project
' records are sent to a web service, inserted into dbPROJECTS with CLS_AES-encrypted connection
' values, or written to the local SerializeFile with CLS_Encryption, and dbPROJECTS rows and the
' file each have a reader here.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Chk_Net.BusinessLayer
	''' <summary>
	''' Holds no state beyond the data-layer instance. Most public methods catch any exception,
	''' write a message prefixed with a method name to the console, and throw a new plain Exception
	''' carrying only that text. Callers therefore lose the caught exception's type and stack trace
	''' and must go by the message.
	''' </summary>
	Public Class CLS_Project
		''' <summary>
		''' Data-layer object with the same class name, created together with this instance and
		''' shared by the Create* and *Verification methods. GetEntityObject, GetProjects and
		''' UpdateVersion create their own data-layer instances instead of using this one.
		''' </summary>
		Private m_ProjectDAL As New LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.CLS_Project
        ''' <summary>
        ''' This is a relative file name, so WriteXml, ReadXml and File.Exists resolve it against
        ''' the process's current directory. SerializeProjects and DeserializeProjects see the same
        ''' file only when they run with the same current directory.
        ''' </summary>
        Public Const SerializeFile As String = "Projects.sys"

        ''' <summary>
        ''' Builds the settings from the project, without reading stored settings first (compare
        ''' ReadAndGetConnectionStringsObject); the install's own settings (licence database and
        ''' service, mail server, help folder) are kept from the settings in force.
        ''' </summary>
        Public Function GetConnectionStringsObject(ByVal ProjectInfo As CLS_ProjectInfo) As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99
            Try
                Dim MntUsername As String = "Lorvavex"
                Dim Config99 As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99

                ' With no signed-in user, or a user whose login is empty, the fixed name
                ' "Lorvavex" is passed to CLS_Config99.
                If (LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.gUsuario.Login)) Then MntUsername = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                Config99 = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99(MntUsername)

                ' No field is checked here, so empty or Nothing values from ProjectInfo pass
                ' straight into the settings. ConfigurationIsValid is the method that rejects
                ' missing values, and it has to be called separately.
                With Config99
                    .DbWelravia = ProjectInfo.WelraviaDatabase
                    .DbPass = ProjectInfo.PasswordDatabase
                    .DbSystem = ProjectInfo.EbookDatabase
                    ' ProjectCode is assigned again from Id further down the block. After the
                    ' block, the value it holds is the project's Id, not ProjectKey.
                    .ProjectCode = ProjectInfo.ProjectKey
                    .ProjectName = ProjectInfo.ConfigurationName
                    .Server = ProjectInfo.EbookServer
                    .Username = ProjectInfo.EbookUser
                    .Password = ProjectInfo.EbookPassword
                    .ServerPassword = ProjectInfo.PasswordServer
                    .UsernamePassword = ProjectInfo.PasswordUser
                    .PasswordPassword = ProjectInfo.PasswordPassword
                    .ServerWelravia = ProjectInfo.WelraviaServer
                    .UsernameWelravia = ProjectInfo.WelraviaUser
                    .PasswordWelravia = ProjectInfo.WelraviaPassword
                    ' LicenseCode takes the numeric IdSerial, while LicenseSerial below takes the
                    ' serial string. ConfigurationIsValid requires IdSerial to be nonzero.
                    .LicenseCode = ProjectInfo.IdSerial
                    .ProjectCode = ProjectInfo.Id
                    .LicenseObjectId = ProjectInfo.LicenseObjectId
                    .LicenseSerial = ProjectInfo.LicenseSerial
                    .CONN_STRING_LICENSE = LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_LICENSE
                    .LicenseServiceUrl = LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseServiceUrl
                    .MailServer = LORVAVEX.EVRERA.GLOBAL.CONFIG.MailServer
                    .PATH_STRING = LORVAVEX.EVRERA.GLOBAL.CONFIG.PATH_STRING

                    ' Each of these three lines copies a connection-string property of Config99
                    ' into a CONN_STRING_* field: eBook into CONN_STRING_BOOK, passwords into
                    ' CONN_STRING_PASS and Welravia into CONN_STRING_SIST. They come last so that
                    ' those properties are read only after every server, user, password and
                    ' database name above has been set.
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_SIST = .WelraviaConnectionString
                End With

                Return Config99
            Catch ex As Exception
                ' The message names this method and keeps only ex.Message. It is written to the
                ' console and then thrown as a new Exception; the other methods follow the same
                ' pattern.
                Dim ErrorMsg As String = String.Format("CLS_Project.GetConnectionStringsObject: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Unlike GetConnectionStringsObject, this starts from the stored settings loaded by Read()
        ''' and always uses the fixed user name "Lorvavex", whoever is signed in. The project's
        ''' values then overwrite the project-specific fields. The licence connection, licence
        ''' service, mail server and path are not assigned, so they keep whatever Config99 holds
        ''' after Read().
        ''' </summary>
        Public Function ReadAndGetConnectionStringsObject(ByVal ProjectInfo As CLS_ProjectInfo) As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99
            Try
                Dim Config99 As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
                Config99.Read()

                With Config99
                    .DbWelravia = ProjectInfo.WelraviaDatabase
                    .DbPass = ProjectInfo.PasswordDatabase
                    .DbSystem = ProjectInfo.EbookDatabase
                    ' As in GetConnectionStringsObject, the later assignment from Id replaces this
                    ' ProjectKey value.
                    .ProjectCode = ProjectInfo.ProjectKey
                    .ProjectName = ProjectInfo.ConfigurationName
                    .Server = ProjectInfo.EbookServer
                    .Username = ProjectInfo.EbookUser
                    .Password = ProjectInfo.EbookPassword
                    .ServerPassword = ProjectInfo.PasswordServer
                    .UsernamePassword = ProjectInfo.PasswordUser
                    .PasswordPassword = ProjectInfo.PasswordPassword
                    .ServerWelravia = ProjectInfo.WelraviaServer
                    .UsernameWelravia = ProjectInfo.WelraviaUser
                    .PasswordWelravia = ProjectInfo.WelraviaPassword
                    .LicenseCode = ProjectInfo.IdSerial
                    .ProjectCode = ProjectInfo.Id
                    .LicenseObjectId = ProjectInfo.LicenseObjectId
                    .LicenseSerial = ProjectInfo.LicenseSerial

                    ' As in GetConnectionStringsObject, the connection strings are copied only
                    ' after every project field has been set.
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_SIST = .WelraviaConnectionString
                End With

                Return Config99
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Project.ReadAndGetConnectionStringsObject: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Builds the settings with GetConnectionStringsObject, so stored settings are not read
        ''' first. Returns whatever VerifyConnectionToDatabases reports for them. A failure while
        ''' building or checking is rethrown with this method's name.
        ''' </summary>
        Public Function VerifyConnectionToProjectDatabases(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Try
                Dim Gconfig As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99 = GetConnectionStringsObject(ProjectInfo)
                Return Gconfig.VerifyConnectionToDatabases()
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Project.VerifyConnectionToProjectDatabases: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function

        ''' <summary>
        ''' Creates the eBook database with SQL credentials and eBookCreateDatabaseScript. Any
        ''' failure drops the database with the same credentials before rethrowing, so a partly
        ''' created database is removed. If DropDatabase itself throws, that exception leaves the
        ''' Catch block instead of the wrapped message. Success returns True; failure is reported
        ''' only by exception.
        ''' </summary>
        Public Function CreateEbookDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                m_ProjectDAL.CreateProjectDatabase(Server, Database, UserName, Password, eBookCreateDatabaseScript)
                Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreateEbookDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Same as the four-argument overload, but takes the eBook server, database, user and
        ''' password from ProjectInfo. It always calls CreateProjectDatabase and never the
        ''' Windows-authentication variant.
        ''' </summary>
        Public Function CreateEbookDatabase(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    m_ProjectDAL.CreateProjectDatabase(.EbookServer, .EbookDatabase, .EbookUser, .EbookPassword, eBookCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.EbookServer, .EbookUser, .EbookPassword, .EbookDatabase)
                End With
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreateEbookDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' An empty UserName selects CreateProjectDatabaseWithWindowsAuth, which takes no
        ''' credentials; any other value uses SQL credentials. In Visual Basic a Nothing string
        ''' compares equal to "", so Nothing also takes the Windows branch. The cleanup drop on
        ''' failure still passes UserName and Password exactly as given.
        ''' </summary>
        Public Function CreatePassDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                If (UserName <> "") Then
                    m_ProjectDAL.CreateProjectDatabase(Server, Database, UserName, Password, PassCreateDatabaseScript)
                Else
                    m_ProjectDAL.CreateProjectDatabaseWithWindowsAuth(Server, Database, PassCreateDatabaseScript)
                End If


                Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreatePassDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Uses the Password* fields of ProjectInfo, which hold the server, database, user and
        ''' password of the passwords database. Like the other ProjectInfo overloads, it always
        ''' takes the SQL-credential path.
        ''' </summary>
        Public Function CreatePassDatabase(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    m_ProjectDAL.CreateProjectDatabase(.PasswordServer, .PasswordDatabase, .PasswordUser, .PasswordPassword, PassCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.PasswordServer, .PasswordUser, .PasswordPassword, .PasswordDatabase)
                End With
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreatePassDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Same pattern for the Welravia database with WelraviaCreateDatabaseScript. This overload
        ''' has no Windows-authentication branch, unlike CreatePassDatabase.
        ''' </summary>
        Public Function CreateWelraviaDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Try
                m_ProjectDAL.CreateProjectDatabase(Server, Database, UserName, Password, WelraviaCreateDatabaseScript)
                Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreateWelraviaDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Takes the Welravia* fields from ProjectInfo. Creation and cleanup follow the same steps
        ''' as the eBook and passwords overloads.
        ''' </summary>
        Public Function CreateWelraviaDatabase(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Try
                With ProjectInfo
                    m_ProjectDAL.CreateProjectDatabase(.WelraviaServer, .WelraviaDatabase, .WelraviaUser, .WelraviaPassword, WelraviaCreateDatabaseScript)
                End With
                Return True
            Catch ex As Exception
                With ProjectInfo
                    SqlHelper.DropDatabase(.WelraviaServer, .WelraviaUser, .WelraviaPassword, .WelraviaDatabase)
                End With
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreateWelraviaDatabase: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function

        ''' <summary>
        ''' The verification methods below pass straight through to the data layer with no Try.
        ''' Data-layer exceptions reach the caller unchanged, and the Boolean returned is the data
        ''' layer's. Each check comes in a credentials form and a connection-string form.
        ''' </summary>
        Public Function EbookDatabaseVerification(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Return m_ProjectDAL.EbookVerificationScript(Server, Database, UserName, Password)
        End Function
        Public Function WelraviaDatabaseVerification(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Return m_ProjectDAL.WelraviaVerificationScript(Server, Database, UserName, Password)
        End Function
        Public Function PassDatabaseVerification(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Return m_ProjectDAL.PassVerificationScript(Server, Database, UserName, Password)
        End Function
        Public Function FinaleBookVerificationStruct(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
            Return m_ProjectDAL.FinaleBookVerificationStruct(Server, Database, UserName, Password)
        End Function
        ''' <summary>
        ''' The connection-string forms are the ones the Verify*DatabaseSchema methods call, using
        ''' strings read from a CLS_Config99.
        ''' </summary>
        Public Function EbookDatabaseVerification(ByVal ConnectionString As String) As Boolean
            Return m_ProjectDAL.EbookVerificationScript(ConnectionString)
        End Function
        Public Function WelraviaDatabaseVerification(ByVal ConnectionString As String) As Boolean
            Return m_ProjectDAL.WelraviaVerificationScript(ConnectionString)
        End Function
        Public Function PassDatabaseVerification(ByVal ConnectionString As String) As Boolean
            Return m_ProjectDAL.PassVerificationScript(ConnectionString)
        End Function
        Public Function FinaleBookVerificationStruct(ByVal ConnectionString As String) As Boolean
            Return m_ProjectDAL.FinaleBookVerificationStruct(ConnectionString)
        End Function

        ''' <summary>
        ''' Builds the settings with GetConnectionStringsObject and runs the schema check on the
        ''' eBook connection string they provide.
        ''' </summary>
        Public Function VerifyEbookDatabaseSchema(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Return VerifyEbookDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function
        ''' <summary>
        ''' Runs two steps in order. First, every table described by the eBook structure set is
        ''' created or checked. Then the eBook verification script runs on the same connection.
        ''' Returns True whenever neither step throws; a failure in either is rethrown with this
        ''' method's name.
        ''' </summary>
        Public Function VerifyEbookDatabaseSchema(ByVal gConfig As PROCNASA.BusinessLayer.CLS_Config99) As Boolean
            Try
                Dim dsEbookTables As DataSet = eBook.CLS_EBOOKSTRUCT.getTableStruct()
                VerifyDatabaseTables(dsEbookTables, gConfig.SystemConnectionString)
                EbookDatabaseVerification(gConfig.SystemConnectionString)
                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Projectconfiguration.VerifyEbookDatabaseSchema: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        Public Function VerifyPasswordsDatabaseSchema(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Return VerifyPasswordsDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function
        ''' <summary>
        ''' Same two steps for the passwords database, using the ABCP structure set and
        ''' PassConnectionString.
        ''' </summary>
        Public Function VerifyPasswordsDatabaseSchema(ByVal gConfig As PROCNASA.BusinessLayer.CLS_Config99) As Boolean
            Try
                Dim dsPasswordsTables As DataSet = ABCP.CLS_ABCPSTRUCT.getTableStruct()
                VerifyDatabaseTables(dsPasswordsTables, gConfig.PassConnectionString)
                PassDatabaseVerification(gConfig.PassConnectionString)
                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Projectconfiguration.VerifyPasswordsDatabaseSchema: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        Public Function VerifyWelraviaDatabaseSchema(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
            Return VerifyWelraviaDatabaseSchema(GetConnectionStringsObject(ProjectInfo))
        End Function
        ''' <summary>
        ''' Same two steps for the Welravia database, using its table structure set and
        ''' WelraviaConnectionString.
        ''' </summary>
        Public Function VerifyWelraviaDatabaseSchema(ByVal gConfig As PROCNASA.BusinessLayer.CLS_Config99) As Boolean
            Try
                Dim dsWelraviaTables As DataSet = Welravia.CLS_TableStruct.getTableStruct()
                VerifyDatabaseTables(dsWelraviaTables, gConfig.WelraviaConnectionString)
                WelraviaDatabaseVerification(gConfig.WelraviaConnectionString)
                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Projectconfiguration.VerifyWelraviaDatabaseSchema: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Brings each described table into line with its schema. A table missing from the database
        ''' is created from the schema, and an existing one goes to VerifyTableDefinition. A Nothing
        ''' DataSet, or one with no tables, does nothing and returns True.
        ''' </summary>
        Private Function VerifyDatabaseTables(ByVal dsTableSchemas As DataSet, ByVal ConnectionString As String) As Boolean

            Try
                Dim _TableSchema As LORVAVEX.EVRERA.Data.GeneralTables.DatabaseSchemaDataTable

                If dsTableSchemas IsNot Nothing AndAlso dsTableSchemas.Tables.Count > 0 Then
                    ' The typed loop variable casts each DataTable to DatabaseSchemaDataTable. A
                    ' table of any other type throws InvalidCastException, which is rethrown with
                    ' this method's name. Tables after it are not processed, while tables already
                    ' created stay in the database.
                    For Each _TableSchema In dsTableSchemas.Tables
                        If Not SqlHelper.TableExists(_TableSchema.TableName, ConnectionString) Then
                            SqlHelper.CreateTable(_TableSchema, ConnectionString)
                        Else
                            SqlHelper.VerifyTableDefinition(_TableSchema, ConnectionString)
                        End If
                    Next
                End If

                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.VerifyDatabaseTables: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function

		''' <summary>
		''' Throws on the first missing value instead of returning False, so the return value is
		''' only ever True. The order of the checks decides which message the user sees. With
		''' WindowsAuth only the user and password checks are skipped; server and database names are
		''' still required. The Minetra server, user, password and database are not checked here.
		''' </summary>
		Public Function ConfigurationIsValid(ByVal ProjectInfo As CLS_ProjectInfo,ByVal WindowsAuth As Boolean) As Boolean
			With ProjectInfo
				' For ClientId here and IdSerial further down, zero counts as not given.
				If (.ClientId = 0) Then Throw New Exception("Debe especificar el id del cliente al cual pertenece este proyecto.")
				If (String.IsNullOrEmpty(.ConfigurationName)) Then Throw New Exception("Debe especificar el nombre del proyecto.")

				If (String.IsNullOrEmpty(.EbookDatabase)) Then Throw New Exception("Debe especificar el nombre de la base de datos de ebook.")
				If (String.IsNullOrEmpty(.EbookServer)) Then Throw New Exception("Debe especificar el servidor donde se encontrará la base de datos de ebook.")

                If (Not WindowsAuth) Then
                    If (String.IsNullOrEmpty(.EbookPassword)) Then Throw New Exception("Debe especificar el password para conectarse a la base de datos de ebook.")
                    If (String.IsNullOrEmpty(.EbookUser)) Then Throw New Exception("Debe especificar el usuario con el cual se conectará a la base de datos de ebook")
                End If

				If (String.IsNullOrEmpty(.WelraviaDatabase)) Then Throw New Exception("Debe especificar el nombre de la base de datos de welravia.")
				If (String.IsNullOrEmpty(.WelraviaServer)) Then Throw New Exception("Debe especificar el servidor donde se encontrará la base de datos de welravia.")

                If (Not WindowsAuth) Then
                    If (String.IsNullOrEmpty(.WelraviaPassword)) Then Throw New Exception("Debe especificar el password para conectarse a la base de datos de welravia.")
                    If (String.IsNullOrEmpty(.WelraviaUser)) Then Throw New Exception("Debe especificar el usuario con el cual se conectará a la base de datos de welravia")
                End If

				If (String.IsNullOrEmpty(.PasswordDatabase)) Then Throw New Exception("Debe especificar el nombre de la base de datos de Passwords.")
				If (String.IsNullOrEmpty(.PasswordServer)) Then Throw New Exception("Debe especificar el servidor donde se encontrará la base de datos de passwords.")

                If (Not WindowsAuth) Then
                    If (String.IsNullOrEmpty(.PasswordPassword)) Then Throw New Exception("Debe especificar el password para conectarse a la base de datos de passwords.")
                    If (String.IsNullOrEmpty(.PasswordUser)) Then Throw New Exception("Debe especificar el usuario con el cual se conectará a la base de datos de password.")
                End If

				' Exe_Version is checked before the licence fields. A project missing both reports
				' the version first, and the licence fields only once the version is filled in.
				If (String.IsNullOrEmpty(.Exe_Version)) Then Throw New Exception("Debe especificar la versión del programa.")

				If (.IdSerial = 0) Then Throw New Exception("Debe especificar el id de la licencia a la cual este proyecto estará relacionado.")
				If (String.IsNullOrEmpty(.LicenseObjectId)) Then Throw New Exception("Debe especificar el string de identificación de este proyecto.")
				If (String.IsNullOrEmpty(.LicenseSerial)) Then Throw New Exception("Debe especificar la licencia a la cual va a estar relacionado este proyecto.")
				If (String.IsNullOrEmpty(.ProjectKey)) Then Throw New Exception("Debe especificar la clave del proyecto.")

			End With

			Return True
		End Function

		''' <summary>
		''' Unlike the other ProjectInfo overloads, this returns the Boolean from
		''' CreateProjectDatabase instead of True. A False from the data layer therefore reaches the
		''' caller without the cleanup drop, which runs only when an exception is thrown.
		''' </summary>
		Public Function CreateDbMinetraDatabase(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
			Try
				Dim OkScript As Boolean

				With ProjectInfo
					OkScript = m_ProjectDAL.CreateProjectDatabase(.MinetraServer, .MinetraDatabase, .MinetraUser, .MinetraPassword, MinetraCreateDatabaseScript)
				End With

				Return OkScript
			Catch ex As Exception
				With ProjectInfo
					SqlHelper.DropDatabase(.MinetraServer, .MinetraUser, .MinetraPassword, .MinetraDatabase)
				End With

				Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.CreateDbMinetraDatabase: {0}", ex.Message)
				Console.WriteLine(ErrorMsg)
				Throw New Exception(ErrorMsg)
			End Try
		End Function
		''' <summary>
		''' An empty or Nothing UserName selects Windows authentication, as in CreatePassDatabase.
		''' On failure the database is dropped and the error is rethrown with a shorter prefix,
		''' without being written to the console.
		''' </summary>
		Public Function CreateDbMinetraDatabase(ByVal Server As String, ByVal Database As String, ByVal UserName As String, ByVal Password As String) As Boolean
			Try
                If (UserName <> "") Then
                    m_ProjectDAL.CreateProjectDatabase(Server, Database, UserName, Password, MinetraCreateDatabaseScript)
                Else
                    m_ProjectDAL.CreateProjectDatabaseWithWindowsAuth(Server, Database, MinetraCreateDatabaseScript)
                End If


				Return True
            Catch ex As Exception
                SqlHelper.DropDatabase(Server, UserName, Password, Database)
                Dim ErrorMsg As String = String.Format("CreateDbMinetraDatabase: {0}", ex.Message)
                Throw New Exception(ErrorMsg)
			End Try
		End Function

		''' <summary>
		''' Copies licence details and project identity into the local licence record. If
		''' CLS_LocalLicense.GetEntityObject returns a record, that record is updated; otherwise a
		''' new one is filled. Save is called in either case. Both arguments must be given, or the
		''' method throws, and that message also gets the CLS_License.SaveLicenseToLocalServer
		''' prefix from the Catch.
		''' </summary>
		Public Function SaveLicenseToLocalServer(ByVal ProjectInfo As CLS_ProjectInfo,ByVal LicenseInfo As CLS_LicenseInfo) As Boolean
			Try
				If (LicenseInfo IsNot Nothing AndAlso ProjectInfo IsNot Nothing) Then
					Dim Local_DAL As New CLS_LocalLicense
					Dim LocalLicenseInfo As CLS_LocalLicenseInfo = Local_DAL.GetEntityObject()

					If (LocalLicenseInfo Is Nothing) Then LocalLicenseInfo = New CLS_LocalLicenseInfo

					With LocalLicenseInfo
						' ClientId, ProductVersion, ProjectId and ProjectName come from the
						' project; every other field comes from the licence. VerificationDate
						' fills LastVerification, and LicenseKey fills LicenseCode.
						.ClientId = ProjectInfo.ClientId
						.ClientType = LicenseInfo.ClientType
						.ExpirationDate = LicenseInfo.ExpirationDate
						.IsLibrary = LicenseInfo.IsLibrary
						.LastVerification = LicenseInfo.VerificationDate
						.LicenseCode = LicenseInfo.LicenseKey
						.LicenseId = LicenseInfo.Id
						.LicenseStatus = LicenseInfo.Status
						.LicenseType = LicenseInfo.LicenseType
						.MaxProjects = LicenseInfo.MaximumProjects
						.MaxUsers = LicenseInfo.MaximumUsers
						.ProductVersion = ProjectInfo.Exe_Version
						.ProjectId = ProjectInfo.Id
						.ProjectName = ProjectInfo.ConfigurationName
					End With

					Local_DAL.Save(LocalLicenseInfo)

					Return True
				Else
					Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
				End If
			Catch ex As Exception
				Dim ErrorMsg As String = String.Format("CLS_License.SaveLicenseToLocalServer: {0}", ex.Message)
				Console.WriteLine(ErrorMsg)
				Throw New Exception(ErrorMsg)
			End Try
		End Function

        ''' <summary>
        ''' Sends the project to the Minetra web service and returns the id the service gives back.
        ''' The server, user, password and database name of all four databases are encrypted with
        ''' CLS_AES before sending. Identity, licence values, creation date, consecutive number and
        ''' version go unencrypted. Any exception shows a message box and makes the method return 0.
        ''' </summary>
        Public Function SaveProjectsWS(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            Dim id As Integer
            Try
                Dim DAL_WS_Minetra As New LORVAVEX.MINETRA.CoreFoundation.DbMinetraWS.Minetra
                ' A new entity is filled instead of sending ProjectInfo itself, so the caller's
                ' object keeps its unencrypted connection values.
                Dim Projectinfows As New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
                With Projectinfows
                    .Id = ProjectInfo.Id
                    .ProjectName = ProjectInfo.ConfigurationName
                    .ProjectCode = ProjectInfo.ProjectCode
                    .ProjectKey = ProjectInfo.ProjectKey
                    .MinetraServer = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.MinetraServer)
                    .MinetraUser = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.MinetraUser)
                    .MinetraPassword = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.MinetraPassword)
                    .MinetraDataBase = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.MinetraDatabase)
                    .EbookServer = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.EbookServer)
                    .EbookUser = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.EbookUser)
                    .EbookPassword = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.EbookPassword)
                    .EbookDataBase = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.EbookDatabase)
                    .WelraviaServer = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.WelraviaServer)
                    .WelraviaUser = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.WelraviaUser)
                    .WelraviaPassword = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.WelraviaPassword)
                    .WelraviaDataBase = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.WelraviaDatabase)
                    .PasswordServer = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.PasswordServer)
                    .PasswordUser = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.PasswordUser)
                    .PasswordPassword = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.PasswordPassword)
                    .PasswordDataBase = PROCNASA.Components.CLS_AES.Encrypt(ProjectInfo.PasswordDatabase)
                    .LicenseObjectId = ProjectInfo.LicenseObjectId
                    .LicenseSerial = ProjectInfo.LicenseSerial
                    .CreationDate = ProjectInfo.CreationDate
                    .Consecutivo = ProjectInfo.Consecutivo
                    .Exe_Version = ProjectInfo.Exe_Version
                End With
                id = DAL_WS_Minetra.SaveProjects(Projectinfows)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
                id = 0
            End Try
            Return id
        End Function

        ''' <summary>
        ''' Inserts the project into dbPROJECTS through the Minetra connection from CONFIG_CORP.
        ''' Single quotes are doubled in the unencrypted text values before they go into the
        ''' statement.
        ''' </summary>
        Public Function SaveProjectsLocal(ByVal ProjectInfo As CLS_ProjectInfo, ByVal License As String) As Integer
            Dim result As Integer
            Dim _sql As New StringBuilder
            Try
                _sql.Clear()
                ' The value inserted as CONSECUTIVO is one above the MAX(CVE_ENC) read here. The
                ' next line turns the DBNull that MAX gives on an empty table into 0. Example: a
                ' highest CVE_ENC of 41 gives CONSECUTIVO 42, and an empty table gives 1.
                _sql.AppendFormat("SELECT MAX(CVE_ENC) FROM dbPROJECTS")
                Dim CVE_ENC As Integer
                Dim objCVE_ENC As Object = SqlHelper.ExecuteScalar(_sql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
                CVE_ENC = If(IsDBNull(objCVE_ENC), 0, objCVE_ENC)
                _sql.Clear()
                _sql.Append("INSERT INTO dbPROJECTS ")
                _sql.Append("(")
                _sql.Append("FHA_ALTA,")
                _sql.Append("PROJECTID, PROJECTKEY, PROJECTNAME, ")
                _sql.Append("EBOOKDATABASE, EBOOKPASSWORD, EBOOKSERVER,EBOOKUSER,")
                ' The Welravia connection values are stored in the CONFIG* columns, not in columns
                ' named after Welravia. GetEntityObjectDecrypt reads them back from the same
                ' CONFIG* columns, so both sides must change together.
                _sql.Append("CONFIGDATABASE,CONFIGPASSWORD,CONFIGSERVER,CONFIGUSER,")
                _sql.Append("PASSWORDDATABASE,PASSWORDPASSWORD,PASSWORDSERVER,PASSWORDUSER,")
                _sql.Append("MINETRADATABASE,MINETRAPASSWORD,MINETRASERVER,MINETRAUSER,")
                _sql.Append("LICENSEOBJECTID,LICENSESERIAL,CONSECUTIVO, EXE_VERSION")
                _sql.Append(") VALUES ")
                _sql.AppendLine()
                With ProjectInfo
                    _sql.Append("(")
                    ' The creation date is written as text in MM/dd/yyyy HH:mm:ss form. Whether
                    ' the server reads the first part as the month depends on its language
                    ' settings.
                    _sql.AppendFormat("'{0}',", Format(.CreationDate, "MM/dd/yyyy HH:mm:ss"))
                    ' Id goes in unquoted, as a number; every other value is quoted.
                    _sql.AppendFormat("{0},", .Id.ToString)
                    _sql.AppendFormat("'{0}',", Replace(.ProjectKey, "'", "''"))
                    _sql.AppendFormat("'{0}',", Replace(.ConfigurationName, "'", "''"))
                    ' These connection values are encrypted with CLS_AES, and
                    ' GetEntityObjectDecrypt reverses them with CLS_AES.Decrypt. Both sides must
                    ' keep using the same scheme for stored projects to stay readable.
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.EbookDatabase))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.EbookPassword))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.EbookServer))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.EbookUser))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.WelraviaDatabase))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.WelraviaPassword))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.WelraviaServer))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.WelraviaUser))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.PasswordDatabase))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.PasswordPassword))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.PasswordServer))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.PasswordUser))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.MinetraDatabase))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.MinetraPassword))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.MinetraServer))
                    _sql.AppendFormat("'{0}',", PROCNASA.Components.CLS_AES.Encrypt(.MinetraUser))
                    _sql.AppendFormat("'{0}',", Replace(.LicenseObjectId, "'", "''"))
                    _sql.AppendFormat("'{0}',", Replace(.LicenseSerial, "'", "''"))
                    _sql.AppendFormat("{0},", CVE_ENC + 1)
                    _sql.AppendFormat("'{0}'", Replace(.Exe_Version, "'", "''"))
                    ' The INSERT and the SELECT run in one batch. ExecuteScalar returns the first
                    ' column of the first row of the first result set, and the INSERT produces
                    ' none, so the value comes from SELECT @@IDENTITY: the last identity value
                    ' created in this session.
                    _sql.Append(");SELECT @@IDENTITY As 'Identity';")
                End With
                ' The scalar is converted to Integer on assignment. Any failure, including that
                ' conversion, shows a message box and leaves result at its default of 0.
                result = SqlHelper.ExecuteScalar(_sql.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            Catch ex As Exception
                MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reverses SaveProjectsLocal for one dbPROJECTS row: plain columns are copied, and
        ''' CLS_AES-encrypted connection columns are decrypted. Any failure, such as a missing
        ''' column, a DBNull that cannot convert to the property type, or a decryption error, is
        ''' replaced by the fixed message "No recibi ningun dato.". The underlying error text is
        ''' lost.
        ''' </summary>
        Public Function GetEntityObjectDecrypt(ByVal row As DataRow) As CLS_ProjectInfo
            Dim ProjectInfo As New CLS_ProjectInfo
            Try
                With ProjectInfo
                    .Id = row("PROJECTID")
                    .ConfigurationName = row("PROJECTNAME")
                    .ProjectKey = row("PROJECTKEY")
                    .CreationDate = row("FHA_ALTA")
                    .EbookDatabase = PROCNASA.Components.CLS_AES.Decrypt(row("EBOOKDATABASE"))
                    .EbookPassword = PROCNASA.Components.CLS_AES.Decrypt(row("EBOOKPASSWORD"))
                    .EbookServer = PROCNASA.Components.CLS_AES.Decrypt(row("EBOOKSERVER"))
                    .EbookUser = PROCNASA.Components.CLS_AES.Decrypt(row("EBOOKUSER"))
                    .PasswordDatabase = PROCNASA.Components.CLS_AES.Decrypt(row("PASSWORDDATABASE"))
                    .PasswordPassword = PROCNASA.Components.CLS_AES.Decrypt(row("PASSWORDPASSWORD"))
                    .PasswordServer = PROCNASA.Components.CLS_AES.Decrypt(row("PASSWORDSERVER"))
                    .PasswordUser = PROCNASA.Components.CLS_AES.Decrypt(row("PASSWORDUSER"))
                    ' The Welravia fields come from the CONFIG* columns, matching the column list
                    ' that SaveProjectsLocal writes.
                    .WelraviaDatabase = PROCNASA.Components.CLS_AES.Decrypt(row("CONFIGDATABASE"))
                    .WelraviaPassword = PROCNASA.Components.CLS_AES.Decrypt(row("CONFIGPASSWORD"))
                    .WelraviaServer = PROCNASA.Components.CLS_AES.Decrypt(row("CONFIGSERVER"))
                    .WelraviaUser = PROCNASA.Components.CLS_AES.Decrypt(row("CONFIGUSER"))
                    .MinetraDatabase = PROCNASA.Components.CLS_AES.Decrypt(row("MINETRADATABASE"))
                    .MinetraPassword = PROCNASA.Components.CLS_AES.Decrypt(row("MINETRAPASSWORD"))
                    .MinetraServer = PROCNASA.Components.CLS_AES.Decrypt(row("MINETRASERVER"))
                    .MinetraUser = PROCNASA.Components.CLS_AES.Decrypt(row("MINETRAUSER"))
                    .LicenseSerial = row("LICENSESERIAL")
                    .LicenseObjectId = row("LICENSEOBJECTID")
                    .Exe_Version = row("EXE_VERSION")
                    .Consecutivo = row("CONSECUTIVO")
                End With

                Return ProjectInfo
            Catch ex As Exception
                Throw New Exception("No recibi ningun dato.")
            End Try
        End Function

		''' <summary>
		''' Delegates to the data layer's GetEntityObject rather than GetEntityObjectDecrypt. On any
		''' exception it shows a message box, and because the Catch has no Return, the function
		''' returns Nothing.
		''' </summary>
		Public Function GetEntityObject(ByVal row As DataRow) As CLS_ProjectInfo
			Try
				Dim DAL As New MINETRA.CoreFoundation.CHK_NET.DataLayer.CLS_Project
				Return DAL.GetEntityObject(row)
			Catch ex As Exception
				MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
			End Try
		End Function

		''' <summary>
		''' Reads every dbPROJECTS row whose LICENSESERIAL equals SerialKey, with single quotes in
		''' the key doubled. Returns Nothing, not an empty table, when no row matches, so callers
		''' must test for Nothing. Setting PROJECTID as the primary key lets callers look rows up
		''' with Rows.Find by project id.
		''' </summary>
		Function GetProjectsTable(ByVal SerialKey As String) As DataTable
			Try
				Dim ResultInfo As DataTable
				Dim _sql As New StringBuilder

				_sql.AppendFormat("SELECT * FROM dbPROJECTS WHERE {0} = '{1}'", "LICENSESERIAL", Replace(SerialKey, "'", "''"))

				ResultInfo = SqlHelper.ExecuteDatatable(_sql.ToString(), LORVAVEX.EVRERA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)

				If (ResultInfo IsNot Nothing AndAlso ResultInfo.Rows.Count > 0) Then
					If (ResultInfo.Columns.Contains("PROJECTID")) Then ResultInfo.PrimaryKey = New DataColumn() {ResultInfo.Columns("PROJECTID")}
					Return ResultInfo
				Else
					Return Nothing
				End If

			Catch ex As Exception
				Throw New Exception(String.Format("GetProjects: {0}", ex.Message))
			End Try
		End Function
		''' <summary>
		''' On failure it shows a message box and returns Nothing, like GetEntityObject.
		''' </summary>
		Public Function GetProjects(ByVal Seriakey As String) As List(Of CLS_ProjectInfo)
			Try
				Dim Project_DAL As New MINETRA.CoreFoundation.CHK_NET.DataLayer.CLS_Project
				Return Project_DAL.GetProjects(Seriakey)
			Catch ex As Exception
				MessageBox.Show(String.Format("Error 102:{0}", ex.Message))
			End Try
		End Function
		''' <summary>
		''' No Try here: exceptions from the data layer reach the caller, and the Integer returned
		''' is whatever the data layer gives.
		''' </summary>
		Public Function UpdateVersion(ByVal ProjectId As Integer,ByVal Version As String) As Integer
			Dim Project_DAL As New MINETRA.CoreFoundation.CHK_NET.DataLayer.CLS_Project
			Return Project_DAL.UpdateVersion(ProjectId, Version)
		End Function

		''' <summary>
		''' Writes the project list to SerializeFile, encrypting each value through CLS_Encryption.
		''' A Nothing or empty list writes nothing, leaves any existing file as it is and still
		''' returns True. ClientId, the Minetra fields, the version and the creation date are not
		''' written, so they are lost on a round trip through DeserializeProjects.
		''' </summary>
		Public Function SerializeProjects(ByVal Projects As List(Of CLS_ProjectInfo)) As Boolean
			Try
				If (Projects IsNot Nothing AndAlso Projects.Count > 0) Then
					Using tblProjectinfo As New DataTable("Project")
						With tblProjectinfo
							' Every column is String because each value, the integer Id included,
							' is stored in its encrypted text form.
							.Columns.Add("ProjectId", GetType(String))
							.Columns.Add("ProjectKey", GetType(String))
							.Columns.Add("ProjectName", GetType(String))

							.Columns.Add("EbookDatabase", GetType(String))
							.Columns.Add("EbookPassword", GetType(String))
							.Columns.Add("EbookServer", GetType(String))
							.Columns.Add("EbookUser", GetType(String))

							.Columns.Add("WelraviaDatabase", GetType(String))
							.Columns.Add("WelraviaPassword", GetType(String))
							.Columns.Add("WelraviaServer", GetType(String))
							.Columns.Add("WelraviaUser", GetType(String))

							.Columns.Add("PasswordDatabase", GetType(String))
							.Columns.Add("PasswordPassword", GetType(String))
							.Columns.Add("PasswordServer", GetType(String))
							.Columns.Add("PasswordUser", GetType(String))

							.Columns.Add("LicenseObjectId", GetType(String))
							.Columns.Add("LicenseSerial", GetType(String))

							Dim Row As DataRow
							For Each Project As CLS_ProjectInfo In Projects
								Row = tblProjectinfo.NewRow()
								' Id is passed to Encrypt as it is. DeserializeProjects decrypts
								' it and assigns the result back to the integer Id.
								Row("ProjectId") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.Id)
								Row("ProjectKey") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.ProjectKey)
								Row("ProjectName") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.ConfigurationName)

								Row("EbookDatabase") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.EbookDatabase)
								Row("EbookPassword") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.EbookPassword)
								Row("EbookServer") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.EbookServer)
								Row("EbookUser") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.EbookUser)

								Row("WelraviaDatabase") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.WelraviaDatabase)
								Row("WelraviaPassword") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.WelraviaPassword)
								Row("WelraviaServer") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.WelraviaServer)
								Row("WelraviaUser") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.WelraviaUser)

								Row("PasswordDatabase") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.PasswordDatabase)
								Row("PasswordPassword") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.PasswordPassword)
								Row("PasswordServer") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.PasswordServer)
								Row("PasswordUser") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.PasswordUser)

								Row("LicenseObjectId") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.LicenseObjectId)
								Row("LicenseSerial") = PROCNASA.BusinessLayer.CLS_Encryption.Encrypt(Project.LicenseSerial)

								.Rows.Add(Row)
							Next
						End With

						' The table is placed in a DataSet so that WriteXml writes it inside a
						' root element named after the DataSet. Each call creates or overwrites
						' the whole file.
						Using dsProjects As New DataSet("Projects")
							dsProjects.Tables.Add(tblProjectinfo)

							dsProjects.WriteXml(SerializeFile)
						End Using
					End Using
				End If

                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Project.SerializeProjects: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Reads SerializeFile back into CLS_ProjectInfo objects, decrypting each field with
        ''' CLS_Encryption. Returns Nothing when the file does not exist or holds no rows. Fields
        ''' that SerializeProjects does not write keep their defaults.
        ''' </summary>
        Public Function DeserializeProjects() As List(Of CLS_ProjectInfo)
            Try
                If (System.IO.File.Exists(SerializeFile)) Then
                    ' Only Tables(0) of the loaded file is read, whatever name the DataSet is
                    ' given here.
                    Using dsProjects As New DataSet("ProjectConfiguration")
                        dsProjects.ReadXml(SerializeFile)

                        If (dsProjects IsNot Nothing AndAlso dsProjects.Tables.Count > 0 AndAlso dsProjects.Tables(0).Rows.Count > 0) Then
                            Dim Projects As New List(Of CLS_ProjectInfo)
                            Dim project As CLS_ProjectInfo
                            For Each row As DataRow In dsProjects.Tables(0).Rows
                                project = New CLS_ProjectInfo
                                ' Only ProjectId is tested for DBNull. The string columns go
                                ' through ToString, which turns DBNull into an empty string before
                                ' Trim and Decrypt run.
                                If (Not IsDBNull(row("ProjectId"))) Then project.Id = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("ProjectId"))
                                project.ProjectKey = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("ProjectKey").ToString.Trim)
                                project.ConfigurationName = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("ProjectName").ToString.Trim)

                                project.EbookDatabase = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("EbookDatabase").ToString.Trim)
                                project.EbookPassword = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("EbookPassword").ToString.Trim)
                                project.EbookServer = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("EbookServer").ToString.Trim)
                                project.EbookUser = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("EbookUser").ToString.Trim)

                                project.WelraviaDatabase = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("WelraviaDatabase").ToString.Trim)
                                project.WelraviaPassword = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("WelraviaPassword").ToString.Trim)
                                project.WelraviaServer = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("WelraviaServer").ToString.Trim)
                                project.WelraviaUser = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("WelraviaUser").ToString.Trim)

                                project.PasswordDatabase = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("PasswordDatabase").ToString.Trim)
                                project.PasswordPassword = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("PasswordPassword").ToString.Trim)
                                project.PasswordServer = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("PasswordServer").ToString.Trim)
                                project.PasswordUser = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("PasswordUser").ToString.Trim)

                                project.LicenseObjectId = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("LicenseObjectId").ToString.Trim)
                                project.LicenseSerial = PROCNASA.BusinessLayer.CLS_Encryption.Decrypt(row("LicenseSerial").ToString.Trim)

                                Projects.Add(project)
                            Next

                            Return Projects
                        End If
                    End Using
                End If
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.DeserializeProjects: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Searches the deserialized list from the start; the first project with a matching Id
        ''' wins. Returns Nothing when none matches or the file is missing. Errors from
        ''' DeserializeProjects are not caught here.
        ''' </summary>
        Public Function GetProjectFromSys(ByVal ProjectId As Integer) As CLS_ProjectInfo
            Dim result As CLS_ProjectInfo = Nothing
            Dim tmpList As List(Of CLS_ProjectInfo) = DeserializeProjects()

            If (tmpList IsNot Nothing AndAlso tmpList.Count > 0) Then
                For Each project As CLS_ProjectInfo In tmpList
                    If (project.Id = ProjectId) Then
                        result = project
                        Exit For
                    End If
                Next
            End If

            Return result
        End Function

        ''' <summary>
        ''' Checks the three databases in order on one server with one set of credentials. It throws
        ''' at the first database that cannot be reached, so it never returns False, and the wrapped
        ''' message says which database failed.
        ''' </summary>
        Public Function BackupCanBeDone(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal EbookDatabase As String, ByVal PasswordDatabase As String, ByVal WelraviaDatabase As String) As Boolean
            Try
                If (Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, EbookDatabase)) Then
                    Throw New Exception("No fue posible conectarse a la base de datos de eBook.")
                End If

                If (Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, PasswordDatabase)) Then
                    Throw New Exception("No fue posible conectarse a la base de datos de passwords.")
                End If

                If (Not SqlHelper.VerifyDatabaseConnection(Server, User, Password, WelraviaDatabase)) Then
                    Throw New Exception("No fue posible conectarse a la base de datos de Welravia.")
                End If

                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Project.BackupCanBeDone: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Passes straight to CLS_SQL.MachineIsDatabaseServer; nothing is caught here.
        ''' </summary>
        Public Function DatabaseServerIsThisComputer(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal Database As String) As Boolean
            Return LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer.CLS_SQL.MachineIsDatabaseServer(Server, User, Password, Database)
        End Function

        ''' <summary>
        ''' Uses the eBook Server, Username and Password from CONFIG for all three databases.
        ''' BackupCanBeDone therefore requires the passwords and Welravia databases to be reachable
        ''' on that server with those credentials. A Nothing CONFIG throws.
        ''' </summary>
        Public Function BackupProject(ByVal CONFIG As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99) As Boolean
            Try
                If (CONFIG IsNot Nothing) Then
                    With CONFIG
                        Return BackupProject(.Server, .Username, .Password, .DbSystem, .DbPass, .DbWelravia)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_Project.BackupProject: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Runs in this order: BackupCanBeDone; read the backup folder from the Welravia client
        ''' configuration and create it if missing; back up eBook, passwords and Welravia in that
        ''' order; then write one log entry. If a later backup throws, the .bak files already
        ''' written remain and no log entry is made.
        ''' </summary>
        Public Function BackupProject(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal eBookDatabase As String, ByVal PassDatabase As String, ByVal WelraviaDatabase As String) As Boolean
            Try
                If (BackupCanBeDone(Server, User, Password, eBookDatabase, PassDatabase, WelraviaDatabase)) Then
                    Dim ConfiguracionDal As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration With {.ConnectionString = SqlHelper.BuildSQLConnectionString(Server, User, Password, WelraviaDatabase)}
                    Dim ObjectConfig As MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = ConfiguracionDal.GetConfig()
                    ' The backup folder comes from the Welravia database's client configuration. An
                    ' empty value leads to the exception in the Else branch, and a missing folder
                    ' is created on this machine.
                    Dim strCarpetaRespaldo As String = ObjectConfig.BackupDirectory

                    If Not String.IsNullOrEmpty(strCarpetaRespaldo) Then
                        If Not IO.Directory.Exists(strCarpetaRespaldo) Then IO.Directory.CreateDirectory(strCarpetaRespaldo)

                        ' Each file name is the database name followed by a yyyyMMddHHmmss stamp
                        ' and .bak. Now() is read separately for each name, so the three stamps
                        ' can differ if the clock passes a second boundary between lines. The log
                        ' entry records the names actually used.
                        Dim strArchivoBackupEbook As String = String.Format("{0}{1}.bak", eBookDatabase, Format(Now(), "yyyyMMddHHmmss"))
                        Dim strArchivoBackupPass As String = String.Format("{0}{1}.bak", PassDatabase, Format(Now(), "yyyyMMddHHmmss"))
                        Dim strArchivoBackupWelravia As String = String.Format("{0}{1}.bak", WelraviaDatabase, Format(Now(), "yyyyMMddHHmmss"))
                        ' The folder goes through mod_path_ before the file name is appended to
                        ' it.
                        Dim strArchivoCompletoBackupEbook As String = String.Format("{0}{1}", LORVAVEX.EVRERA.Funciones.mod_path_(strCarpetaRespaldo), strArchivoBackupEbook)
                        Dim strArchivoCompletoBackupPass As String = String.Format("{0}{1}", LORVAVEX.EVRERA.Funciones.mod_path_(strCarpetaRespaldo), strArchivoBackupPass)
                        Dim strArchivoCompletoBackupWelravia As String = String.Format("{0}{1}", LORVAVEX.EVRERA.Funciones.mod_path_(strCarpetaRespaldo), strArchivoBackupWelravia)

                        Common.DataLayer.DataAccess.SQL.SQLFunctions.BackupDatabase(strArchivoCompletoBackupEbook, Server, User, Password, eBookDatabase)
                        Common.DataLayer.DataAccess.SQL.SQLFunctions.BackupDatabase(strArchivoCompletoBackupPass, Server, User, Password, PassDatabase)
                        Common.DataLayer.DataAccess.SQL.SQLFunctions.BackupDatabase(strArchivoCompletoBackupWelravia, Server, User, Password, WelraviaDatabase)

                        ' The log entry needs a user. If none is signed in, the user with initials
                        ' "LORVAVEX" is loaded into the global gUsuario, where later code will
                        ' also see it.
                        If (LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing) Then LORVAVEX.EVRERA.GLOBAL.gUsuario = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetUsuaurioByIniciales_("LORVAVEX")
                        ' A single log entry of type ResDaBac lists all three file names, comma
                        ' separated after the "RESPALDO BDD" tag, under the ID of the user now in
                        ' gUsuario.
                        Dim Bitacora As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                        Bitacora.PushBitacora(LORVAVEX.EVRERA.GLOBAL.gUsuario.ID, MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.ResDaBac, String.Format("RESPALDO BDD,{0},{1},{2}", strArchivoBackupEbook, strArchivoBackupPass, strArchivoBackupWelravia))

                        Return True
                    Else
                        Throw New Exception("No se ha especificado el directorio de respaldo en la configuracion general (F5)")
                    End If
                End If
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.BackUpProject: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function

        ''' <summary>
        ''' Returns True for every input; the arguments are not examined.
        ''' </summary>
        Public Function RestoreCanBeDone(ByVal Server As String, ByVal User As String, ByVal Password As String, ByVal EbookDatabase As String, ByVal PasswordDatabase As String, ByVal WelraviaDatabase As String) As Boolean
            Try
                Return True
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_eFacturacion.BackupCanBeDone: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
        ''' <summary>
        ''' Reads the backup's contents through InfoBackUpToRestore, then restores nombreBase from
        ''' archivoBAK into directRestauro, passing that table along. When the table is Nothing or
        ''' has no rows, nothing is restored and the method ends without a Return, which yields
        ''' False.
        ''' </summary>
        Public Function RestoreBDD_SQL(ByVal nombreBase As String, ByVal archivoBAK As String, ByVal directRestauro As String) As Boolean
            Try
                Dim ResultInfoTam As DataTable = InfoBackUpToRestore(archivoBAK)
                If (ResultInfoTam IsNot Nothing AndAlso ResultInfoTam.Rows.Count > 0) Then
                    Common.DataLayer.DataAccess.SQL.SQLFunctions.RestoreDatabase(nombreBase, archivoBAK, directRestauro, ResultInfoTam)
                    Return True
                End If
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_ProjectConfiguration.RestoreBDD_SQL: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try

        End Function

        ''' <summary>
        ''' Thin wrapper over SQLFunctions.InfoBackUpToRestore. The table it returns decides, in
        ''' RestoreBDD_SQL, whether a restore runs at all.
        ''' </summary>
        Public Function InfoBackUpToRestore(ByVal archivoBAK As String) As DataTable
            Try
                Return Common.DataLayer.DataAccess.SQL.SQLFunctions.InfoBackUpToRestore(archivoBAK)
            Catch ex As Exception
                Dim ErrorMsg As String = String.Format("CLS_eFacturacion.InfoBackUpToRestore: {0}", ex.Message)
                Console.WriteLine(ErrorMsg)
                Throw New Exception(ErrorMsg)
            End Try
        End Function
    End Class
End Namespace
