' Tests the EVRERA framework end to end: reading and saving the settings file, the local licence
' check, SqlHelper's table, query and transaction calls, and the user, position, group and
' permission classes. They share two pieces of static state, [GLOBAL].CONFIG and
' SqlHelper.CHKConnections; the base class and Dispose put these back after each test. Database
' tests first rebuild one named test database and publish settings that point at it. They then
' create tables with Schema, so that business classes given no connection string land in that
' database.
Imports System.IO
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports Xunit

''' <summary>
''' The EVRERA framework through the code that the programs call: the shipped settings, the licence
''' check, SqlHelper and the users on the SQL Server stand-in.
''' </summary>
Public Class EvreraTests
    Inherits KeepsSettingsAndUser

    ''' <summary>
    ''' Database name that each database test rebuilds before use, so tests share the name but never
    ''' each other's rows.
    ''' </summary>
    Private Const TestDatabase As String = "EvreraTests"

    ''' <summary>
    ''' Gives the other tests back SqlHelper without a connections check, and the settings they had.
    ''' </summary>
    Public Overrides Sub Dispose()
        ' Cleared even when a test failed before its rollback, so later tests do not run inside a
        ' leftover transaction.
        SqlHelper.CHKConnections = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' The shipped settings, with the users database pointed at a fresh test database.
    ''' </summary>
    Private Shared Function FreshDatabase() As String
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ' Rebuilds the test database before its name replaces the users database below.
        ResetDatabases(config, True, TestDatabase)
        config.DbPass = TestDatabase
        ' Taken after DbPass changes, so the derived string names the test database and not the
        ' shipped one.
        config.CONN_STRING_PASS = config.PassConnectionString
        ' Published globally because the user and group classes are called without a connection
        ' string.
        [GLOBAL].CONFIG = config
        Return config.PassConnectionString
    End Function

    ''' <summary>
    ''' Columns come as name/type pairs read two at a time, so an odd count would index past the
    ''' end. Schema("T", "A", "int") yields two rows: identity ID, then nullable A of type int.
    ''' </summary>
    Private Shared Function Schema(ByVal Table As String, ParamArray Columns As String()) As Data.GeneralTables.DatabaseSchemaDataTable
        Dim dt As New Data.GeneralTables.DatabaseSchemaDataTable With {.TableName = Table}
        Dim id = dt.NewRow
        ' Every table gets this non-null identity ID first, which is why the inserts below list
        ' only the other columns.
        id.FieldName = "ID" : id.SQLTypeName = "numeric(18,0)" : id.IsIdentity = True : id.AllowNull = False
        dt.Rows.Add(id)
        For i As Integer = 0 To Columns.Length - 1 Step 2
            Dim col = dt.NewRow
            col.FieldName = Columns(i) : col.SQLTypeName = Columns(i + 1) : col.AllowNull = True
            dt.Rows.Add(col)
        Next
        Return dt
    End Function

    <Fact>
    Public Sub Config99_ReadsTheShippedSettings()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()

        ' Each connection string joins one server and login with a different database name, in the
        ' order server, uid, pwd, database.
        Assert.Equal("server=127.0.0.1,14330;uid=lorvavex;pwd=lorvavex;database=eBook", config.SystemConnectionString)
        Assert.Equal("server=127.0.0.1,14330;uid=lorvavex;pwd=lorvavex;database=Pass", config.PassConnectionString)
        Assert.Equal("server=127.0.0.1,14330;uid=lorvavex;pwd=lorvavex;database=Welravia", config.WelraviaConnectionString)
        Assert.Equal("LORVAVEX", config.ProjectName)
        ' The shipped settings carry an empty serial, which the refusal test relies on.
        Assert.Equal("", config.LicenseSerial)
    End Sub

    <Fact>
    Public Sub Config99_SavesThePasswordEncodedAndReadsItBack()
        ' A fixed temp path, so each run overwrites the file the previous one left.
        Dim file As String = Path.Combine(Path.GetTempPath(), "EvreraTests.sys")
        Dim config As New CLS_Config99("EvreraTests") With {.ConfigFileName = file, .Server = "127.0.0.1,14330", .Username = "sa",
                                                          .Password = "Secreto1", .DbSystem = "eBook", .DbPass = "Pass", .ServerPassword = "otro"}
        config.LoadXMLSchema()
        config.Save()
        ' Only the encoded form may reach disk; the read below shows it decodes back to the same
        ' password.
        Assert.DoesNotContain("Secreto1", IO.File.ReadAllText(file))

        Dim read As New CLS_Config99("EvreraTests") With {.ConfigFileName = file}
        read.Read()
        ' Server, Username and Password from the saved file rebuild the system string unchanged.
        Assert.Equal("server=127.0.0.1,14330;uid=sa;pwd=Secreto1;database=eBook", read.SystemConnectionString)
        ' The users database has its own server and takes the eBook login where it has none.
        Assert.Equal("server=otro;uid=sa;pwd=Secreto1;database=Pass", read.PassConnectionString)
    End Sub

    <Fact>
    Public Sub LicLocal_RefusesTheUnlicensedProject()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        Dim licence As New CLS_LIC_LOCAL With {.ConnectionString = config.SystemConnectionString}

        ' The shipped eBook database holds no record for the shipped licence object id, so the
        ' read finds nothing.
        Assert.False(licence.ReadLicInfo(config.LicenseObjectId))
        Dim message As String = "", host As String = "", act As Integer
        ' Zero means valid; message starts empty and is checked afterwards, so a refusal must fill
        ' it.
        Assert.NotEqual(0, CLS_LIC_LOCAL.LicenciaValida(config, "EBOOK", 0, message, host, act))
        Assert.NotEqual("", message)
    End Sub

    ''' <summary>
    ''' The licence record as CHK_NET keeps it (CLS_LocalLicense, in the eBook creation script's
    ''' dbCAT_OBJ) is read back by its licence code; expired, it must be verified, and the service refuses it.
    ''' </summary>
    <Fact>
    Public Sub LicLocal_ReadsTheRecordChkNetKeeps_AnExpiredOneTheServiceRefuses()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase)
        ' Here the system database, not the users one, moves to the test database, so the creation
        ' script and licence record go there.
        config.DbSystem = TestDatabase
        [GLOBAL].CONFIG = config
        MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        ' Expiry is one day back and last verification today, which makes the record expired but
        ' recently checked.
        Call New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LocalLicense().Save(New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_LocalLicenseInfo With {
            .LicenseId = 7, .LicenseCode = "EvreraTests", .ExpirationDate = Date.Today.AddDays(-1), .LastVerification = Date.Today, .MaxProjects = 3, .MaxUsers = 10, .IsLibrary = True, .ProjectId = 1})

        Dim licence As New CLS_LIC_LOCAL With {.ConnectionString = config.SystemConnectionString}
        Assert.True(licence.ReadLicInfo("EvreraTests"))
        ' Compared as strings so mixed numeric, flag and date values fit one array; IsLibrary True
        ' reads back as "1", and status reads back as 0.
        Assert.Equal({"7", "3", "10", "0", "1", Date.Today.AddDays(-1).ToString}, {CStr(licence.IdLicencia), CStr(licence.MaxProyectos), CStr(licence.MaxUsuarios), CStr(licence.EstatusLicencia), licence.isLibrary, licence.FechaCaducidad.ToString})
        ' Verified today but expired yesterday: it must be verified, and the service is asked.
        Assert.Equal(3, licence.ValidateLicInfo())
        ' A serial and service address that cannot confirm the licence, so the service path must
        ' end in refusal.
        Dim service As New CLS_Config99("Lorvavex") With {.LicenseSerial = "AAAA-BBBB-CCCC-DDDD", .LicenseServiceUrl = "http://127.0.0.1:9/Service.asmx"}
        Dim message As String = "", host As String = "", act As Integer
        Assert.NotEqual(0, CLS_LIC_LOCAL.LicenciaValida(service, "EBOOK", 7, message, host, act))
    End Sub

    <Fact>
    Public Sub SqlHelper_WritesAndReadsOnTheStandIn()
        Dim cs As String = FreshDatabase()
        ' Builds three columns: ID, NOMBRE and IMPORTE.
        SqlHelper.CreateTable(Schema("dbNOTAS_T", "NOMBRE", "nvarchar(50)", "IMPORTE", "decimal(18,2)"), cs)
        Assert.True(SqlHelper.TableExists("dbNOTAS_T", cs))

        Assert.Equal(1, SqlHelper.ExecuteNonQuery("INSERT INTO dbNOTAS_T (NOMBRE, IMPORTE) VALUES ('Uno', 10.5)", cs))
        ' The overload with a third argument must give the same one-row count as the two-argument
        ' form.
        Assert.Equal(1, SqlHelper.ExecuteNonQuery("INSERT INTO dbNOTAS_T (NOMBRE, IMPORTE) VALUES ('Dos', 2)", cs, 60))
        Assert.Equal(2, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM dbNOTAS_T", cs)))
        ' Descending order puts 10.5 ahead of 2, so row 0 is "Uno".
        Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT NOMBRE, IMPORTE FROM dbNOTAS_T ORDER BY IMPORTE DESC", cs)
        Assert.Equal("Uno", dt.Rows(0)("NOMBRE").ToString)
        Assert.Equal(10.5D, CDec(dt.Rows(0)("IMPORTE")))
        ' Errors surface as a plain Exception whose message is prefixed with the method name.
        Dim ex = Assert.Throws(Of Exception)(Function() SqlHelper.ExecuteDatatable("SELECT * FROM dbNO_EXISTE", cs))
        Assert.StartsWith("SqlHelper.ExecuteDatatable:", ex.Message)
    End Sub

    <Fact>
    Public Sub SqlHelper_SharedTransactionRollsBackEverySave()
        Dim cs As String = FreshDatabase()
        SqlHelper.CreateTable(Schema("dbNOTAS_T", "NOMBRE", "nvarchar(50)"), cs)
        ' While this object is set, the following SqlHelper calls join its transaction, so the
        ' count inside sees the uncommitted row.
        SqlHelper.CHKConnections = New Clases.CLS_CHKConnections
        SqlHelper.CHKConnections.StartConnectionsAndTransactions()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbNOTAS_T (NOMBRE) VALUES ('Uno')", cs)
        Assert.Equal(1, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM dbNOTAS_T", cs)))
        ' Undoes the insert and, as the next assertion shows, clears SqlHelper.CHKConnections
        ' itself.
        SqlHelper.CHKConnections.CloseWithRollBack()

        Assert.Null(SqlHelper.CHKConnections)
        ' Runs outside any transaction after the rollback, so the row is gone and the count is 0.
        Assert.Equal(0, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM dbNOTAS_T", cs)))
    End Sub

    ''' <summary>
    ''' The tables of the users database that users, groups, positions and permissions use.
    ''' </summary>
    Private Shared Sub CreateUserTables(ByVal cs As String)
        ' Six schedule columns shared by users, positions and groups, appended to each of those
        ' tables.
        Dim schedule As String() = {"NIVEL", "int", "DIAINI", "int", "DIAFIN", "int", "HORAINI", "nvarchar(10)", "HORAFIN", "nvarchar(10)", "DIAS", "nvarchar(7)"}
        ' Concat then ToArray turns the two arrays into the single array the ParamArray expects.
        SqlHelper.CreateTable(Schema("dbTABPASS", {"INICPW", "nvarchar(6)", "NOMBREPW", "nvarchar(50)", "LOGIN", "nvarchar(10)", "PASET", "nvarchar(10)", "PUESTO", "int",
                                                   "EMAIL", "nvarchar(100)", "CODIGO", "nvarchar(20)", "IDJEFE", "int", "USAR_EMAIL", "int"}.Concat(schedule).ToArray), cs)
        SqlHelper.CreateTable(Schema("dbTABPUESS", {"CVEPUESS", "nvarchar(6)", "DESPUESS", "nvarchar(50)"}.Concat(schedule).ToArray), cs)
        SqlHelper.CreateTable(Schema("dbGROUPS", {"GROUP_NAME", "nvarchar(50)", "GROUP_DESCRIPTION", "nvarchar(200)", "STATUS", "int", "CREATE_DATE", "datetime",
                                                  "CREATE_USER", "int"}.Concat(schedule).ToArray), cs)
        SqlHelper.CreateTable(Schema("dbREL_GROUP_USER", "GROUP_ID", "int", "USER_ID", "int", "STATUS", "int", "CREATE_DATE", "datetime", "CREATE_USER", "int"), cs)
        SqlHelper.CreateTable(Schema("dbCONSIS99", "CVESIS99", "nvarchar(10)"), cs)
        SqlHelper.CreateTable(Schema("dbPERMISOS", "PERMISO", "int", "DESPERMIT", "nvarchar(70)", "CVESIST", "int"), cs)
        SqlHelper.CreateTable(Schema("dbTABPERMIT", "CVEUSER", "int", "CVESIST", "int", "PERMISO", "int"), cs)
        SqlHelper.CreateTable(Schema("dbROLPERMIT", "CVEPUES", "int", "CVESIST", "int", "PERMISO", "int"), cs)
        SqlHelper.CreateTable(Schema("dbGROUPPERMIT", "GROUP_ID", "int", "CVESIST", "int", "PERMISO", "int"), cs)
    End Sub

    <Fact>
    Public Sub Usuario_IsFoundByLoginAndPassword()
        Dim cs As String = FreshDatabase()
        CreateUserTables(cs)

        Dim user As New CLS_USUARIO With {.Iniciales = "ABC", .Nombre = "Ana Beltrán", .Login = "ANA", .Password = "CLAVE1", .Nivel = 1,
                                          .HoraInicial = 8, .HoraFinal = 18, .Lunes = True, .Viernes = True}
        ' Insert returns the new row's identity, so a positive value means the row was written.
        Assert.True(user.Insert() > 0)

        Assert.True(CLS_USUARIO.ExistUsuario_("ANA", "CLAVE1"))
        ' The password match is case-sensitive: lowercase input is refused.
        Assert.False(CLS_USUARIO.ExistUsuario_("ANA", "clave1"))
        Assert.False(CLS_USUARIO.ExistUsuario_("OTRO", "CLAVE1"))
        Dim found As CLS_USUARIO = CLS_USUARIO.GetUsuaurioByLogin_("ANA")
        Assert.Equal("Ana Beltrán", found.Nombre)
        Assert.Equal("CLAVE1", found.Password)
        Assert.Equal(8, found.HoraInicial)
        Assert.True(found.Lunes AndAlso found.Viernes AndAlso Not found.Martes)
        ' An unknown login gives Nothing rather than an exception.
        Assert.Null(CLS_USUARIO.GetUsuaurioByLogin_("OTRO"))
    End Sub

    <Fact>
    Public Sub Permisos_JoinTheGrantsOfTheUserItsPositionAndItsGroup()
        Dim cs As String = FreshDatabase()
        CreateUserTables(cs)
        ' As the first row, EBOOK gets identity 1, matching Sistema "1" and CVESIST 1 below.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONSIS99 (CVESIS99) VALUES ('EBOOK')", cs)
        For permiso As Integer = 0 To 3
            SqlHelper.ExecuteNonQuery("INSERT INTO dbPERMISOS (PERMISO, DESPERMIT, CVESIST) VALUES (" & permiso & ", 'P" & permiso & "', 1)", cs)
        Next
        ' The last of the 101 permissions, 100, is kept as the others are.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbPERMISOS (PERMISO, DESPERMIT, CVESIST) VALUES (100, 'P100', 1)", cs)

        Dim puesto As New CLS_PUESTO With {.Clave = "VEN", .Descripcion = "Ventas"}
        ' Permissions are indexed by number within the system named by Sistema.
        puesto.Permisos.Sistema = "1" : puesto.Permisos(2) = True
        Dim grupo As New CLS_GROUP With {.Clave = "CAJA", .Descripcion = "Cajeros"}
        grupo.Permisos.Sistema = "1" : grupo.Permisos(3) = True
        ' Position and group are inserted first, because their returned ids become the user's
        ' Puesto and GroupId.
        Dim user As New CLS_USUARIO With {.Iniciales = "ABC", .Nombre = "Ana", .Login = "ANA", .Password = "X", .Puesto = puesto.Insert(), .GroupId = grupo.Insert()}
        user.Permisos.Sistema = "1" : user.Permisos(0) = True : user.Permisos(100) = True
        user.Insert()

        Dim perms As CLS_PERMISOS = CLS_PERMISOS.GetPermissions("ANA", "EBOOK", cs)
        ' The result is the union of the grants: 0 from the user, 2 from the position and 3 from
        ' the group. Permission 1 is granted by none of them, so it stays false.
        Assert.True(perms(0) AndAlso perms(2) AndAlso perms(3))
        Assert.False(perms(1))
        Assert.True(perms(100))
        ' Set before the lookup, which takes no system key of its own, so its Permisos can resolve
        ' grant 3 through the group.
        [GLOBAL].CONFIG.CLAVE_SISTEMA = "EBOOK"
        Assert.True(CLS_USUARIO.GetUsuaurioByLogin_("ANA").Permisos(3))
        ' An unknown login gives a permissions object with nothing granted, not an error.
        Assert.False(CLS_PERMISOS.GetPermissions("OTRO", "EBOOK", cs)(0))
    End Sub

    ''' <summary>
    ''' The initials of a name with a word of punctuation only come back, one letter a word.
    ''' </summary>
    <Fact>
    Public Sub NameInitials_OfANameWithADash_ComeBack()
        ' Run on a task with a ten-second wait, so a hang fails the test instead of blocking the
        ' run.
        Dim Initials = Task.Run(Function() Funciones.GetNameInitials("J. - K."))
        Assert.True(Initials.Wait(10000), "GetNameInitials did not return")
        ' Words "J.", "-" and "K." give J, nothing and K, so the result is "JK".
        Assert.Equal("JK", Initials.Result)
    End Sub

    ''' <summary>
    ''' An account code (CLABE) is accepted with its right check digit and refused with another.
    ''' </summary>
    <Fact>
    Public Sub Clabe_IsAcceptedWithItsCheckDigitOnly()
        ' Both codes differ only in the last, check digit, so the only thing tested is the
        ' check-digit rule.
        Assert.True(New CLS_Banco().EsDigitoVerificadorClabeCorrecto("032180000118359719".ToCharArray()))
        Assert.False(New CLS_Banco().EsDigitoVerificadorClabeCorrecto("032180000118359711".ToCharArray()))
    End Sub

End Class
