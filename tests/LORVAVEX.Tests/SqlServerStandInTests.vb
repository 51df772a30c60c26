' Exercises a SQL Server through SqlConnection, SqlCommand, SqlDataAdapter and SqlHelper, the way
' the program's data code does. It covers parameterised and concatenated inserts, typed reads,
' procedures with input and output parameters, multi-result batches, a rollback after a failed
' statement, a generated dashboard procedure, and error numbers. Every test first calls
' CreateDatabaseWithBitacora, which drops and recreates the catalog with an empty DBBITACORA. No
' rows carry over between tests, so they can run in any order. All statements except the drop use
' the shared connection string Cs.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports Xunit

''' <summary>
''' The SQL Server stand-in (stubs/SqlServer, started by test.sh on 127.0.0.1,14330), reached through
''' SqlConnection, SqlCommand, SqlDataAdapter and the framework's SqlHelper as the suite reaches SQL Server.
''' </summary>
Public Class SqlServerStandInTests

    ''' <summary>
    ''' Server and catalog are fixed; every test works in this one catalog.
    ''' </summary>
    Private Const Server As String = "127.0.0.1,14330"
    Private Const Catalog As String = "LvxStandInTest"
    ''' <summary>
    ''' Built once from the constants; every connection of the tests is opened through it.
    ''' </summary>
    Private Shared ReadOnly Cs As String = SqlHelper.BuildSQLConnectionString(Server, "lorvavex", "x", Catalog)

    ''' <summary>A new database holding DBBITACORA as 012's CLS_Struct defines it, in the one batch that
    ''' CLS_CONFIG.CreateTableSQL2000 builds from those rows.</summary>
    Private Shared Sub CreateDatabaseWithBitacora()
        ' The drop runs from master because a database cannot be dropped by a connection that is
        ' using it.
        Dim master = SqlHelper.BuildSQLConnectionString(Server, "lorvavex", "x", "master")
        ' IF EXISTS lets the first run succeed when the catalog does not exist yet.
        SqlHelper.ExecuteNonQuery("IF EXISTS (SELECT name FROM sys.databases WHERE name = '" & Catalog & "') DROP DATABASE [" & Catalog & "]", master)
        SqlHelper.CreateDatabase(Server, "lorvavex", "x", Catalog)
        ' ID is an IDENTITY numeric(18, 0), so each fresh table numbers its rows from 1 and
        ' ADO.NET reads them back as Decimal.
        SqlHelper.ExecuteNonQuery("CREATE TABLE dbo.[DBBITACORA] ([ID] numeric(18, 0) IDENTITY (1, 1) NOT NULL,[USERBITA] numeric(18, 0) NULL," &
            "[HORABITA] nvarchar (14) COLLATE Traditional_Spanish_CI_AS NULL,[FHABITA] smalldatetime NULL,[TIPOBITA] numeric(18, 0) NULL," &
            "[DESCBITA] nvarchar (150) COLLATE Traditional_Spanish_CI_AS NULL,[NETBITA] nvarchar (50) COLLATE Traditional_Spanish_CI_AS NULL) ON [PRIMARY] ; " &
            "ALTER TABLE [DBBITACORA] ADD CONSTRAINT [PK_DBBITACORA] PRIMARY KEY CLUSTERED ([ID]) WITH FILLFACTOR = 90 ON [PRIMARY] ; ", Cs)
    End Sub

    ''' <summary>The insert of Funciones.push_error_: values concatenated, the date as MM/dd/yyyy.</summary>
    Private Shared Function InsertConcatenated(tipo As Integer, message As String, day As Date) As Object
        ' sqlEscape doubles quotes so a message like "it's" survives inside the literal. The
        ' trailing SELECT @@IDENTITY makes ExecuteScalar return the new row's ID.
        Return SqlHelper.ExecuteScalar("INSERT INTO dbBITACORA (USERBITA,HORABITA,FHABITA,TIPOBITA,DESCBITA,NETBITA) VALUES(8,'07:14','" &
            Format(day, "MM/dd/yyyy") & "'," & tipo & ",'Entra opción: " & Funciones.sqlEscape(message) & "','PC'); SELECT @@IDENTITY As 'Identity'", Cs)
    End Function

    <Fact>
    Public Sub Bitacora_RowsInsertedBothWays_ReadBackWithTheirTypes()
        CreateDatabaseWithBitacora()
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim cmd As New SqlCommand("INSERT INTO DBBITACORA (USERBITA, HORABITA, FHABITA, TIPOBITA, DESCBITA, NETBITA) VALUES (@USER, @HORA, @FECHA, 1, @DESC, @NET)", cn)
            ' A Decimal matches the numeric(18, 0) column, and the read-back below compares
            ' against 7D.
            cmd.Parameters.AddWithValue("@USER", 7D)
            cmd.Parameters.AddWithValue("@HORA", "10:11")
            cmd.Parameters.AddWithValue("@FECHA", New Date(2024, 5, 6, 10, 11, 0))
            cmd.Parameters.AddWithValue("@DESC", "Alta de usuario")
            ' DBNull.Value, not Nothing, is what sends SQL NULL; it is read back as DBNull.
            cmd.Parameters.AddWithValue("@NET", DBNull.Value)
            Assert.Equal(1, cmd.ExecuteNonQuery())
        End Using
        ' This is the second row of a fresh table, so @@IDENTITY is 2, a numeric that CDec turns
        ' into 2D.
        Assert.Equal(2D, CDec(InsertConcatenated(999, "it's", New Date(2024, 12, 31))))

        Dim dt As New DataTable
        Using da As New SqlDataAdapter("SELECT * FROM DBBITACORA ORDER BY ID", Cs)
            da.Fill(dt)
        End Using
        ' numeric maps to Decimal, nvarchar to String and smalldatetime to Date.
        Assert.Equal(GetType(Decimal), dt.Columns("ID").DataType)
        Assert.Equal(GetType(String), dt.Columns("HORABITA").DataType)
        Assert.Equal(GetType(Date), dt.Columns("FHABITA").DataType)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(7D, dt.Rows(0)("USERBITA"))
        ' smalldatetime keeps minutes, so a time with zero seconds comes back unchanged.
        Assert.Equal(New Date(2024, 5, 6, 10, 11, 0), dt.Rows(0)("FHABITA"))
        Assert.Equal(DBNull.Value, dt.Rows(0)("NETBITA"))
        Assert.Equal(New Date(2024, 12, 31), dt.Rows(1)("FHABITA"))
        ' The doubled quote in the literal is stored as a single apostrophe.
        Assert.Equal("Entra opción: it's", dt.Rows(1)("DESCBITA"))

        ' Concatenation, ISNULL and LEN run on the server. The first row's NETBITA is NULL, so RED
        ' becomes 'sin red', and LEN of the five-character HORABITA is 5.
        Dim text = SqlHelper.ExecuteDatatable("SELECT TOP 1 DESCBITA + ' (' + HORABITA + ')' AS TXT, ISNULL(NETBITA, 'sin red') AS RED, LEN(HORABITA) AS L FROM DBBITACORA ORDER BY ID", Cs)
        Assert.Equal("Alta de usuario (10:11)", text.Rows(0)("TXT"))
        Assert.Equal("sin red", text.Rows(0)("RED"))
        Assert.Equal(5, CInt(text.Rows(0)("L")))
    End Sub

    <Fact>
    Public Sub ProcedureCreatedAsTheCodeWritesIt_RunsByNameWithItsParameter()
        CreateDatabaseWithBitacora()
        InsertConcatenated(1, "uno", Date.Today)
        InsertConcatenated(2, "dos", Date.Today)
        InsertConcatenated(2, "tres", Date.Today)
        ' ExecuteScalar takes the first column of the first row whatever its alias: 1 when the
        ' procedure exists, 0 when not.
        Dim exists = "IF OBJECT_ID('dbo.usp_RPT_CUENTA') IS NOT NULL SELECT 1 AS REPONSE ELSE SELECT 0 AS RESPONSE;"
        Assert.Equal(0, CInt(SqlHelper.ExecuteScalar(exists, Cs)))

        ' As CLS_Report.UpdateBaseStoredProcedure writes it, run inside a transaction.
        Dim create As New Text.StringBuilder
        ' Comments may precede CREATE PROCEDURE, which otherwise must open its batch.
        create.AppendLine("-- Author:" & vbTab & vbTab & "MINETRA Code Generator")
        create.AppendLine("-- =============================================")
        create.AppendLine("CREATE PROCEDURE [dbo].[usp_RPT_CUENTA] ")
        create.AppendLine(" @TIPO float")
        create.AppendLine("AS")
        create.AppendLine("BEGIN")
        ' Append, then an empty AppendLine, ends the body's last line so END stands on its own
        ' line.
        create.Append("SET NOCOUNT ON" & vbCrLf & "DECLARE @total int" & vbCrLf & "SELECT @total = COUNT(*) FROM DBBITACORA WHERE TIPOBITA = @TIPO" & vbCrLf & "SELECT @total AS TOTAL")
        create.AppendLine("")
        create.AppendLine("END")
        Using cn As New SqlConnection(Cs)
            cn.Open()
            ' Until Commit the procedure belongs to the open transaction. After it, the existence
            ' check on SqlHelper's separate connection finds it.
            Dim t = cn.BeginTransaction(IsolationLevel.ReadCommitted)
            Using cm As New SqlCommand(create.ToString, cn, t)
                cm.ExecuteNonQuery()
            End Using
            t.Commit()
        End Using
        Assert.Equal(1, CInt(SqlHelper.ExecuteScalar(exists, Cs)))

        ' Parameter names are given without @. Of the three rows, two have TIPOBITA 2 ('dos' and
        ' 'tres'), so TOTAL is 2.
        Dim result = SqlHelper.GetTableFromStoredProcedure("usp_RPT_CUENTA", New Hashtable From {{"TIPO", 2}}, Cs)
        Assert.Equal(2, CInt(result.Rows(0)("TOTAL")))
    End Sub

    <Fact>
    Public Sub ProcedureOutputParameter_ComesBackToTheCaller()
        CreateDatabaseWithBitacora()
        SqlHelper.ExecuteNonQuery("CREATE PROCEDURE [dbo].[usp_SALUDO] @NOMBRE nvarchar(50), @SALUDO nvarchar(1000) OUTPUT AS BEGIN SET @SALUDO = 'Hola ' + @NOMBRE END", Cs)
        ' The key names the OUTPUT parameter; its Nothing value is replaced by 'Hola ' plus NOMBRE
        ' once the call returns.
        Dim outs As New Hashtable From {{"SALUDO", Nothing}}
        SqlHelper.ExecuteStoredProcedure("usp_SALUDO", New Hashtable From {{"NOMBRE", "Ana"}}, outs, Cs, 30)
        Assert.Equal("Hola Ana", outs("SALUDO"))
    End Sub

    <Fact>
    Public Sub BatchWithSeveralStatements_GivesEachResultSetAndTheRowCount()
        CreateDatabaseWithBitacora()
        InsertConcatenated(1, "uno", Date.Today)
        Using cn As New SqlConnection(Cs)
            cn.Open()
            ' The UPDATE yields no result set. The first result set is therefore @@ROWCOUNT, which
            ' is 1 because only one row has TIPOBITA 1, and the second is the SELECT.
            Using reader = New SqlCommand("UPDATE DBBITACORA SET NETBITA = 'X' WHERE TIPOBITA = 1; SELECT @@ROWCOUNT AS N; SELECT NETBITA FROM DBBITACORA", cn).ExecuteReader()
                Assert.True(reader.Read())
                Assert.Equal(1, CInt(reader("N")))
                Assert.True(reader.NextResult())
                Assert.True(reader.Read())
                Assert.Equal("X", reader("NETBITA"))
                ' SELECT statements add nothing to RecordsAffected, so only the UPDATE's single
                ' row is counted.
                Assert.False(reader.NextResult())
                Assert.Equal(1, reader.RecordsAffected)
            End Using
        End Using
    End Sub

    ''' <summary>As CLS_BookVirtual.CreateVirtualBook runs it: a statement fails in the transaction, which is then
    ''' rolled back; the caller gets the statement's own error and the connection goes on.</summary>
    <Fact>
    Public Sub RolledBackTransaction_AfterAFailedStatement_LeavesNoRow()
        CreateDatabaseWithBitacora()
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim t = cn.BeginTransaction(IsolationLevel.ReadCommitted)
            Call New SqlCommand("INSERT INTO DBBITACORA (DESCBITA) VALUES ('deshacer')", cn, t).ExecuteNonQuery()
            ' The unknown column NOEXISTE raises error 207, invalid column name, before the
            ' batch's SELECT runs. The transaction is still there for Rollback.
            Dim failed = Assert.Throws(Of SqlException)(Function() New SqlCommand("INSERT INTO DBBITACORA (DESCBITA, NOEXISTE) VALUES ('x', 1); SELECT @@IDENTITY AS id;", cn, t).ExecuteScalar())
            Assert.Equal(207, failed.Number)
            t.Rollback()
            ' This command carries no transaction, which the connection accepts only once Rollback
            ' has ended it. A count of 0 shows that the first insert was undone.
            Assert.Equal(0, CInt(New SqlCommand("SELECT COUNT(*) FROM DBBITACORA", cn).ExecuteScalar()))
        End Using
    End Sub

    ''' <summary>The dashboard's totals procedure as CLS_EFCONF20 writes it: each account of the configuration
    ''' is split by UTILfn_Split (created by the code's own script) into the levels that filter the rows summed.</summary>
    <Fact>
    Public Sub DashboardProcedure_SplitsEachAccountIntoItsLevels_AndSumsTheirRows()
        CreateDatabaseWithBitacora()
        ' [GLOBAL].CONFIG is redirected to this catalog for CLS_EFCONF20 and restored in Finally,
        ' so later tests see the original.
        Dim saved = [GLOBAL].CONFIG
        Try
            Dim config As New BusinessLayer.CLS_Config99("Lorvavex")
            config.Read()
            config.DbSystem = Catalog
            config.CONN_STRING_BOOK = config.SystemConnectionString
            [GLOBAL].CONFIG = config
            SQLDisconectedSchema.ExecuteNonQuery(CHK_NET.DataLayer.ModGlobal.SplitFunctionCreateScript, Cs, 999)
            ' In dbCFG_T, row 1's account '101|20' splits into N1 = 101 and N2 = 20, matching the
            ' 5 and 2.5 rows for 7.5. Row 2's '101' filters on N1 alone, adding the 1 row for 8.5.
            ' The '102' row matches neither account.
            SqlHelper.ExecuteNonQuery("CREATE TABLE dbWS_T (N1 nvarchar(10), N2 nvarchar(10), IMPORTE float); " &
                "INSERT INTO dbWS_T VALUES ('101', '20', 5); INSERT INTO dbWS_T VALUES ('101', '20', 2.5); INSERT INTO dbWS_T VALUES ('101', '30', 1); INSERT INTO dbWS_T VALUES ('102', '20', 7); " &
                "CREATE TABLE dbCFG_T (RENGLON int, ENCABEZADO nvarchar(50), CNIVELD nvarchar(300), DEPARTAMENTO nvarchar(100), OPER1 nvarchar(10), C100 nvarchar(300), D100 nvarchar(100), NVAR int); " &
                "INSERT INTO dbCFG_T VALUES (1, 'Ventas 101-20', '101|20', NULL, '+', NULL, NULL, 0); INSERT INTO dbCFG_T VALUES (2, 'Ventas 101', '101', NULL, '+', NULL, NULL, 0)", Cs)
            Dim levels As New DataTable
            ' N1 and N2 are the NIVEL columns in order 1 and 2, and IMPORTE is the DATO column
            ' that gets summed.
            levels.Columns.Add("COLUMNA") : levels.Columns.Add("TIPO") : levels.Columns.Add("ORDEN", GetType(Integer))
            levels.Rows.Add("N1", "NIVEL", 1) : levels.Rows.Add("N2", "NIVEL", 2) : levels.Rows.Add("IMPORTE", "DATO", 3)
            Call New Global.LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EFCONF20().CreateBaseStoredProcedure(levels, "dbWS_T", "dbCFG_T", "usp_TAB_T")

            Dim sums = SQLDisconectedSchema.GetTableFromStoredProcedure("usp_TAB_T", Cs)
            ' The rows come back in RENGLON order, each account in CUENTA99.
            Assert.Equal({"101|20", "101"}, sums.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("CUENTA99"))).ToArray())
            Assert.Equal(7.5, CDbl(sums.Rows(0)("IMPORTE")))
            Assert.Equal(8.5, CDbl(sums.Rows(1)("IMPORTE")))
        Finally
            [GLOBAL].CONFIG = saved
        End Try
    End Sub

    <Fact>
    Public Sub UnknownStatementOrTable_RaisesSqlException()
        CreateDatabaseWithBitacora()
        Using cn As New SqlConnection(Cs)
            cn.Open()
            ' A misspelt keyword is a syntax error; only the exception type is checked.
            Assert.Throws(Of SqlException)(Function() New SqlCommand("SELEC * FROM DBBITACORA", cn).ExecuteNonQuery())
            Dim missing = Assert.Throws(Of SqlException)(Function() New SqlCommand("SELECT * FROM NOEXISTE", cn).ExecuteScalar())
            ' 208 is SQL Server's invalid object name error.
            Assert.Equal(208, missing.Number)
        End Using
    End Sub

End Class
