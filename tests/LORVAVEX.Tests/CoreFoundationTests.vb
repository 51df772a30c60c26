' Runs CoreFoundation's data, book, report and import code against a real database and checks what
' it writes there. Each test that needs a database calls NewEbookDatabase first. It drops and
' rebuilds one database of a fixed name, runs the eBook creation script on it, and installs the
' adjusted settings as [GLOBAL].CONFIG, so the code under test finds that database without being
' given a connection. Tests then seed rows with SqlHelper, call the code, and read the tables back
' with SqlHelper to compare values. The constructor sets the signed-in user before every test,
' because the books record who creates and changes rows.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports ClosedXML.Excel
Imports Xunit

''' <summary>
''' CoreFoundation through its own code on the SQL Server stand-in: the eBook database a new project
''' gets, a row written to a book, a report session saved and found again.
''' </summary>
Public Class CoreFoundationTests
    Inherits KeepsSettingsAndUser

    ''' <summary>
    ''' Name of the one database every test here rebuilds. NewEbookDatabase points the system and
    ''' book connections at it, so the code under test writes there and not to the database named in
    ''' the settings file.
    ''' </summary>
    Private Const TestDatabase As String = "CoreFoundationTests"

    ''' <summary>The signed-in user whose initials the books record, as the program sets it at login.</summary>
    Public Sub New()
        ' xUnit constructs the class once per test, so each test starts with this user set,
        ' whatever an earlier test did to [GLOBAL].gUsuario.
        [GLOBAL].gUsuario = New LORVAVEX.EVRERA.Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ABC", .Login = "ABC"}
    End Sub

    ''' <summary>
    ''' The shipped settings with the eBook (system) database pointed at a new database that holds
    ''' the tables of the eBook creation script, as CLS_Project.CreateProjectDatabase runs it.
    ''' </summary>
    Private Shared Function NewEbookDatabase() As String
        ' Starts from the shipped settings so that server, user and password are the ones the
        ' other test classes use. Only the database name and the book connection are changed
        ' below.
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ' Drops any earlier copy of TestDatabase, so each test sees only the rows it inserts
        ' itself and folio counters start from the values it seeds.
        ResetDatabases(config, True, TestDatabase)
        ' SystemConnectionString, used on the following lines and returned, is expected to follow
        ' this name to the test database.
        config.DbSystem = TestDatabase
        ' The book connection gets the same string, so code that works through CONN_STRING_BOOK
        ' and code that uses the system connection reach one database.
        config.CONN_STRING_BOOK = config.SystemConnectionString
        ' Installed globally because the DALs and BALs called by the tests take their connection
        ' from [GLOBAL].CONFIG and not from a parameter.
        [GLOBAL].CONFIG = config
        ' Builds the empty eBook tables. The tests below insert into dbCONF_BLOQ, dbMAESTRA and
        ' dbTAB_EST, which come from this script and not from the seeding statements.
        SQLDisconectedSchema.ExecuteNonQuery(CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        ' Callers keep this string to seed and read tables with SqlHelper directly.
        Return config.SystemConnectionString
    End Function

    <Fact>
    Public Sub GetDataTable_RefusesMissingStatementOrConnection()
        ' A statement made only of spaces is refused like a missing one, with the fixed message
        ' asserted on the next line.
        Dim ex = Assert.Throws(Of Exception)(Function() ModCommonFunctions.GetDataTable("  ", "Data Source=127.0.0.1"))
        Assert.Equal("No recibí los parámetros completos.", ex.Message)
        ' A Nothing connection string is refused too; only the exception type is checked here, not
        ' its message.
        Assert.Throws(Of Exception)(Function() ModCommonFunctions.GetDataTable("select 1", Nothing))
    End Sub

    <Fact>
    Public Sub EbookDatabase_HasEveryTableOfTheStructure_AndTheUpgradeScriptRunsAgainOnIt()
        Dim cs As String = NewEbookDatabase()
        ' The verification runs the upgrade script on every start; on a complete database it changes nothing.
        SQLDisconectedSchema.ExecuteNonQuery(CHK_NET.DataLayer.ModGlobal.eBookUpgradeScript, cs, 999)
        ' getTableStruct describes the expected eBook tables as a DataSet, one DataTable per
        ' table, and each table name is looked up in the new database.
        Dim Tables As DataSet = MINETRA.CoreFoundation.eBook.CLS_EBOOKSTRUCT.getTableStruct()
        ' Guards against an empty or cut-down structure, which would let the loop below pass
        ' without checking anything.
        Assert.True(Tables.Tables.Count > 20)
        For Each Table As DataTable In Tables.Tables
            ' The table name is the assertion message, so a failure names the missing table.
            Assert.True(SqlHelper.TableExists(Table.TableName, cs), Table.TableName)
        Next
    End Sub

    <Fact>
    Public Sub CrmStatus_WrittenToItsBook_TakesTheBooksFolioAndReadsBack()
        Dim cs As String = NewEbookDatabase()
        ' Registers a book named iCRM_Status as block 1 with its folio counter FOL_ACT at 5, and
        ' maps it to header table dbENC1. dbENC1 is created with the book's fixed columns plus the
        ' status fields Code, Name and Description.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('iCRM_Status', 1, GETDATE(), 1, 5, 'A'); " &
                                  "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1'); " &
                                  "CREATE TABLE dbENC1 (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), " &
                                  "FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), " &
                                  "CONT_ENC int DEFAULT (1), Code nvarchar(50), Name nvarchar(50), Description nvarchar(500))", cs)

        ' Insert is expected to return the folio it gave the row, taken from FOL_ACT of block 1 in
        ' dbCONF_BLOQ.
        Dim First As Integer = CRM.DataLayer.CLS_StatusDAL.Insert(New CRM.EntityObjects.CLS_StatusInfo With {.Code = "ACT", .Name = "Activo", .Description = "Cliente con operaciones"})
        Dim Second As Integer = CRM.DataLayer.CLS_StatusDAL.Insert(New CRM.EntityObjects.CLS_StatusInfo With {.Code = "BAJ", .Name = "Baja"})

        ' Worked numbers: FOL_ACT starts at 5, so the first insert takes 5 and the second takes 6.
        ' The counter is left at 7 for the next row.
        Assert.Equal(5, First)
        Assert.Equal(6, Second)
        Assert.Equal(7, CInt(SqlHelper.ExecuteScalar("SELECT FOL_ACT FROM dbCONF_BLOQ WHERE CVE_BLOQ = 1", cs)))
        ' The row is read back by the number Insert returned, so that number is also the key
        ' GetEntityObject looks rows up by.
        Dim Read As CRM.EntityObjects.CLS_StatusInfo = CRM.DataLayer.CLS_StatusDAL.GetEntityObject(First)
        Assert.Equal("ACT", Read.Code)
        Assert.Equal("Activo", Read.Name)
        Assert.Equal("Cliente con operaciones", Read.Description)
    End Sub

    ''' <summary>A query joining two tables that share a column name, as a book's complementary grid runs it, loads every column.</summary>
    <Fact>
    Public Sub GetDataTable_JoinWhoseColumnsShareAName_LoadsEveryColumn()
        Dim cs As String = NewEbookDatabase()
        ' Only the book rows are needed here. Both tables carry CVE_BLOQ, so the join below yields
        ' two columns of that name.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('iCRM_Status', 1, GETDATE(), 1, 5, 'A'); " &
                                  "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1')", cs)
        Dim Sql As String = "SELECT c.CVE_BLOQ, c.DES_BLOQ, m.CVE_BLOQ, m.TAB_ENC FROM dbCONF_BLOQ c JOIN dbMAESTRA m ON m.CVE_BLOQ = c.CVE_BLOQ"

        ' Expected to keep both CVE_BLOQ columns rather than drop one for its name, which makes
        ' four columns.
        Dim Table As DataTable = ModCommonFunctions.GetDataTable(Sql, cs)
        Assert.Equal(4, Table.Columns.Count)
        Assert.Equal("dbENC1", Table.Rows.Cast(Of DataRow).Single()("TAB_ENC").ToString.Trim)
        ' The row must match, value by value in column order, what
        ' SQLDisconectedSchema.ExecuteDatatable loads for the same query.
        Assert.Equal(Table.Rows(0).ItemArray, SQLDisconectedSchema.ExecuteDatatable(Sql, cs).Rows(0).ItemArray)
    End Sub

    ''' <summary>A book's dataset with its details saves an edited detail row, which keeps its creator.</summary>
    <Fact>
    Public Sub BookDataset_EditedDetailRow_IsSavedAndKeepsItsCreator()
        Dim cs As String = NewEbookDatabase()
        ' Header and detail tables are built from the field lists CLS_MAESTRA gives real books,
        ' with a Cantidad column added to the detail. The seeded rows were created by XYZ, not by
        ' the signed-in ABC.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('Pedidos', 1, GETDATE(), 1, 2, 'A'); " &
                                  "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1'); " &
                                  "CREATE TABLE dbENC1 (" & MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlEncCreateFields & "); " &
                                  "CREATE TABLE dbDET1 (" & MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlDetCreateFields & ", Cantidad float); " &
                                  "INSERT INTO dbENC1 (CVE_BLOQ, NUM_DOC, USUARIO) VALUES (1, 1, 'XYZ'); INSERT INTO dbDET1 (CVE_BLOQ, CVE_ENC, NUM_DOC, FHA_ALTA, USUARIO, Cantidad) VALUES (1, 1, 1, '01/02/2024', 'XYZ', 3)", cs)
        ' Loads book 1 with its details; the detail row seeded above is expected as row 0 of
        ' DetailsTable.
        Dim Book As New MINETRA.CoreFoundation.eBOOK.DataLayer.Datasets.CLS_BookDataset(1, "", "", True)
        Book.DetailsTable.Rows(0)("Cantidad") = 5
        ' Update writes the edited Cantidad, 3 changed to 5, back to dbDET1.
        Book.Update()
        Dim Row As DataRow = SqlHelper.ExecuteDatatable("SELECT Cantidad, USUARIO, FHA_CAMBIO FROM dbDET1", cs).Rows(0)
        Assert.Equal(5.0, CDbl(Row("Cantidad")))
        ' The creator stays XYZ even though ABC is signed in. The save only has to fill the change
        ' date, which is checked next.
        Assert.Equal("XYZ", Row("USUARIO").ToString.Trim)
        Assert.False(IsDBNull(Row("FHA_CAMBIO")))
    End Sub

    <Fact>
    Public Sub ReportSession_SavedThenFoundByReport_AndSavedAgainInPlace()
        NewEbookDatabase()
        Dim Session As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace With {.ReportId = 12, .UserInitials = "ABC", .SqlStatement = "select * from dbENC1", .FilterSelection = "Mes = 3"}
        ' The first Save inserts and returns the new row's Id. The second Save, on the same
        ' object, is expected to update that row rather than add another, and Assert.Single below
        ' checks this.
        Dim Id As Integer = Session.Save()
        Assert.True(Id > 0)
        Session.Save()

        ' Looks up by report and user initials, the two values the session was saved under.
        Dim Found As List(Of MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace) = MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace.FindBy(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace With {.ReportId = 12, .UserInitials = "ABC"})
        Assert.Single(Found)
        Assert.Equal("Mes = 3", Found(0).FilterSelection)

        ' Editing the found copy and saving it must update the same row, so the Id stays the one
        ' from the first save.
        Found(0).FilterSelection = "Mes = 4"
        Found(0).Save()
        ' This lookup uses the report alone; still exactly one row comes back, with the original
        ' Id and the new filter.
        Found = MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace.FindBy(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace With {.ReportId = 12})
        Assert.Single(Found)
        Assert.Equal(Id, Found(0).Id)
        Assert.Equal("Mes = 4", Found(0).FilterSelection)
        ' With no match, FindBy returns Nothing, not an empty list.
        Assert.Null(MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace.FindBy(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_SessionWorkSpace With {.ReportId = 13}))
    End Sub

    ''' <summary>A report saved again with a question that has no name is refused, and keeps the questions it had.</summary>
    <Fact>
    Public Sub Report_SavedAgainWithAQuestionWithoutName_IsRefused_AndKeepsItsQuestions()
        NewEbookDatabase()
        Dim Reports As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
        ' The report's SQL uses the parameter @ZONA, and its one question is named after it.
        Dim Report As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = "LlamadasPorZona", .SQLStatement = "select @ZONA as Zona", .ReporteX = True, .IsActive = True}
        ' Builds a text question with an equality comparison; only the filter name differs between
        ' the two saves.
        Dim Question = Function(Name As String) New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo With {.FilterName = Name, .FilterPrompt = "Zona", .FieldType = "TEXTO", .CompareOperator = "Igual a"}
        ' The first save stores the report with a valid question and gives Report an Id, which is
        ' used below to read the questions back.
        Reports.Save(Report, New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) From {Question("@ZONA")})

        ' Any exception type is accepted; what matters is that the blank name stops the save.
        Assert.ThrowsAny(Of Exception)(Function() Reports.Save(Report, New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo) From {Question("")}))
        ' The refused save leaves the first save's single question in place.
        Assert.Equal({"@ZONA"}, Reports.GetReportVariables(Report.Id).Select(Function(q) q.FilterName))
    End Sub

    ''' <summary>
    ''' A workspace saved again with a query that returns a book's fixed column (NUM_DOC) and
    ''' a text without a length limit takes the query's other columns into its template.
    ''' </summary>
    <Fact>
    Public Sub WorkSpace_SavedAgainWithAQueryReturningNumDoc_TakesTheOtherColumns()
        Dim cs As String = NewEbookDatabase()
        ' The source table has its own NUM_DOC column, with the same name as the book's fixed
        ' NUM_DOC column, and a nvarchar(max) note.
        SqlHelper.ExecuteNonQuery("CREATE TABLE Notas (NUM_DOC int, Clave nvarchar(20), Nota nvarchar(max)); INSERT INTO Notas (NUM_DOC, Clave, Nota) VALUES (1, 'C01', 'Llamar el lunes')", cs)
        Dim Report As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = "NotasDeClientes", .SQLStatement = "select Clave from Notas", .ReporteX = True, .IsActive = True}
        ' The first save, with one column, creates the workspace's book and sets
        ' Report.BookWorkSpaceId, which the second save reuses.
        Assert.True(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_WorkSpace().Save(Report, Nothing, Report.SQLStatement) > 0)
        Assert.True(Report.BookWorkSpaceId > 0)

        Report.SQLStatement = "select NUM_DOC, Clave, Nota from Notas"
        ' Saved again with the wider query, so the book reached through the same BookWorkSpaceId
        ' must now carry the new columns.
        Assert.True(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_WorkSpace().Save(Report, Nothing, Report.SQLStatement) > 0)
        Dim Book = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(Report.BookWorkSpaceId)
        Dim Fields = MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(Book.TemplateId, "E")
        ' NUM_DOC is not among the template fields, because the book already has it as a fixed
        ' column. Names are trimmed, upper-cased and sorted, so neither case nor order matters.
        Assert.Equal({"CLAVE", "NOTA"}, Fields.Cast(Of MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields).Select(Function(f) f.FieldName.Trim.ToUpper).OrderBy(Function(n) n).ToArray)
        ' The nvarchar(max) text reaches the book's header table whole.
        Assert.Equal("Llamar el lunes", SqlHelper.ExecuteScalar("select Nota from " & Book.HeaderTableName, cs).ToString.Trim)
    End Sub

    ''' <summary>
    ''' The month close of the balances book takes a trial balance row with charges and no
    ''' closing balance as a zero balance, and saves every account's balance of the month.
    ''' </summary>
    <Fact>
    Public Sub MonthClose_RowWithChargesAndNoClosingBalance_IsSavedAsZero()
        Dim cs As String = NewEbookDatabase()
        ' eSaldo is the book the month close writes to. Its header gets year, account, department
        ' and info-type columns plus per-month balance columns, and Saldo03 is the one read below
        ' for month 3. Balanza has one row with 100 in charges and a NULL closing balance, and one
        ' row with 50 throughout.
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('eSaldo', 1, GETDATE(), 1, 1, 'A'); " &
                                  "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (1, 1, 'dbENC1', 'dbDET1'); " &
                                  "CREATE TABLE dbENC1 (" & MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA.sqlEncCreateFields & ", CveAnioEjer int, CveCtaContable nvarchar(20), CveDepartamento nvarchar(10), TipoInfo int, Saldo00 float, Saldo03 float); " &
                                  "CREATE TABLE Balanza (Cuenta nvarchar(20), CveDeptoMaestro nvarchar(10), SaldoInicial float, Cargos float, Abonos float, SaldoFinal float); " &
                                  "INSERT INTO Balanza VALUES ('1110000001', '01', 0, 100, 0, NULL); INSERT INTO Balanza VALUES ('1110000002', '01', 50, 0, 0, 50)", cs)
        ' The procedure accepts the parameters the month close passes but ignores them and returns
        ' the Balanza rows as they are, so the result depends only on the rows above.
        SqlHelper.ExecuteNonQuery("CREATE PROCEDURE [dbo].[usp_BALANZA_MES] @MES int, @ANIO int, @CUENTACONTABLE nvarchar(20), @DEPTO int, @NIVEL int, @AGRUPAR_COLECTIVAS nvarchar(5), @QUITAR_CEROS nvarchar(5) AS BEGIN SELECT * FROM Balanza END", cs)

        ' Closes month 3 of 2026 from that procedure by name; True means the close completed.
        Assert.True(New MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_SaldoBAL().CierreMensualSaldosIniciales(3, 2026, "usp_BALANZA_MES"))
        Dim Saved As DataTable = SqlHelper.ExecuteDatatable("select CveCtaContable, Saldo03 from dbENC1 where CveAnioEjer = 2026 order by CveCtaContable", cs)
        ' Expected: account 1110000001, with its NULL closing balance, is saved as 0, and
        ' 1110000002 keeps 50. Invariant formatting keeps the expected text the same on any
        ' machine.
        Assert.Equal({"1110000001:0", "1110000002:50"}, Saved.Rows.Cast(Of DataRow).Select(Function(r) r("CveCtaContable").ToString.Trim & ":" & CDbl(r("Saldo03")).ToString(Globalization.CultureInfo.InvariantCulture)).ToArray)
    End Sub

    ''' <summary>
    ''' A key field's display format and environment variable, and a number field's
    ''' environment variable, are stored with the book's template and read back.
    ''' </summary>
    <Fact>
    Public Sub BookTemplate_KeyAndNumberFields_KeepTheirEnvironmentVariableAndDisplayFormat()
        NewEbookDatabase()
        Dim Fields As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
        ' The key field takes the user's initials as its environment variable and has the display
        ' format ">".
        Fields.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = "Vendedor", .Description = "Vendedor", .FieldType = "CLAVE", .SectionType = "E"c, .Length = 50, .Width = 112,
                   .EnvironmentVariable = MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.InicialesDelUsuario, .DisplayFormat = ">"})
        ' The number field gets a letter and tab index 1 but no display format, so its stored
        ' format reads back empty.
        Fields.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = "Mes", .Description = "Mes", .FieldType = "NUMERO", .Letter = "A", .SectionType = "E"c, .Length = 50, .Width = 112, .TabIndex = 1,
                   .EnvironmentVariable = MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable.MesProcesoSinf})
        ' CreateBook builds the book and its template from these fields; the returned Id is used
        ' to find the template again.
        Dim BookId As Integer = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().CreateBook(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure("Minetra",
            New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = "Ventas", .Description = "Ventas"}, "Ventas",
            New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template With {.Description = "Ventas", .Fields = Fields}))

        Dim Stored = MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(BookId).TemplateId, "E").Cast(Of MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields).ToList
        ' Each field is compared as name, variable and trimmed format. Mes ends with an empty
        ' format, and sorting makes the order of the stored fields irrelevant.
        Assert.Equal({"Mes:MesProcesoSinf:", "Vendedor:InicialesDelUsuario:>"}, Stored.Select(Function(f) String.Join(":", f.FieldName.Trim, f.EnvironmentVariable.ToString, f.DisplayFormat.Trim)).OrderBy(Function(s) s).ToArray)
    End Sub

    ''' <summary>
    ''' Sorting a template's fields by tab index keeps each of two fields that share a name
    ''' and a tab index, as a fixed field and a template field of the same name do.
    ''' </summary>
    <Fact>
    Public Sub SortFieldsByTabIndex_TwoFieldsOfOneNameAndTabIndex_KeepsBoth()
        Dim Fields As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
        ' Two entries share the name Zona and tab index 4 and differ only in description; Cliente
        ' has tab index 0.
        For Each Field In {("Zona", 4, "Zona fija"), ("Cliente", 0, "Cliente"), ("Zona", 4, "Zona de la plantilla")}
            Fields.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = Field.Item1, .TabIndex = Field.Item2, .Description = Field.Item3})
        Next
        Dim Sorted = MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(Fields)
        ' Cliente comes first with tab index 0. Both Zona fields follow in the order they were
        ' added, so neither replaces the other.
        Assert.Equal({"Cliente", "Zona fija", "Zona de la plantilla"}, Sorted.Cast(Of MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields).Select(Function(f) f.Description).ToArray)
    End Sub

    ''' <summary>
    ''' A workbook of client rows (key, name, balance) under its header row, saved under the .xls name
    ''' the import accepts.
    ''' </summary>
    Private Shared Function WriteClientsWorkbook(ByVal FileName As String, ByVal ParamArray Rows As Object()()) As String
        ' Written to the temp folder under the given name. A later call with the same name
        ' overwrites the file, which is how the virtual book test changes its source.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), FileName)
        Using Workbook As New XLWorkbook
            Dim Sheet = Workbook.Worksheets.Add("Clientes")
            ' The header row is put first, so data rows start at row 2 of the sheet.
            Rows = {New Object() {"Clave", "Nombre", "Saldo"}}.Concat(Rows).ToArray
            For r As Integer = 0 To Rows.Length - 1
                For c As Integer = 0 To Rows(r).Length - 1
                    ' ClosedXML cells are numbered from 1, hence r + 1 and c + 1. FromObject keeps
                    ' numbers as numbers and strings as text.
                    Sheet.Cell(r + 1, c + 1).Value = XLCellValue.FromObject(Rows(r)(c))
                Next
            Next
            ' FileMode.Create empties an existing file. Saving through a stream keeps ClosedXML
            ' from judging the format by the .xls name, so workbook content lands under that name.
            Using Stream As New IO.FileStream(Path, IO.FileMode.Create)
                Workbook.SaveAs(Stream)
            End Using
        End Using
        Return Path
    End Function

    <Fact>
    Public Sub ExcelOrDbfFile_IsValidOnlyWhenItOpensAsAWorkbook()
        Dim Workbook As String = WriteClientsWorkbook("CoreFoundationTests_valid.xls", New Object() {"C01", "Acme", 10})
        Dim NotAWorkbook As String = IO.Path.Combine(IO.Path.GetTempPath(), "CoreFoundationTests_text.xls")
        ' A plain text file with the same extension, so the check has to look at the content and
        ' not the name.
        IO.File.WriteAllText(NotAWorkbook, "Clave,Nombre,Saldo")
        Assert.True(MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(Workbook))
        Assert.False(MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_EXCEL_SUPPORT_DATA.isValidExcelOrDbfFile(NotAWorkbook))
    End Sub

    <Fact>
    Public Sub FileVirtualBook_TakesTheRowsOfItsSheet_AndOnTheNextUpdateKeepsMatchedKeysOnly()
        Dim cs As String = NewEbookDatabase()
        Dim FileName As String = WriteClientsWorkbook("CoreFoundationTests_clients.xls",
                                                      New Object() {"C01", "Acme", 10.5}, New Object() {"C02", "Beta", 3})
        ' A file-based virtual book that reads the Clientes sheet of the workbook just written.
        Dim Virtual As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual With {.BookName = "vbClientes", .IsFileBased = True, .FileName = FileName, .WorkSheetName = "Clientes"}
        ' Each entry is column name, field type and the key flag as text; only Clave is the key
        ' column.
        For Each Column In {({"Clave", MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Clave, "True"}), ({"Nombre", MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Texto, "False"}), ({"Saldo", MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes.Numero, "False"})}
            Virtual.FieldConfigurations.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_VirtualBookField With {.ColumnName = CStr(Column(0)), .OriginalColumn = CStr(Column(0)), .ColumnType = CType(Column(1), MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields.eFieldTypes),
                                                                                             .IsKeyColumn = CStr(Column(2)), .IncludeColumn = True, .LastFileName = FileName, .LastImportDate = Now})
        Next
        ' Save creates the book. It is then found by name to get its Id and header table.
        Assert.True(Virtual.Save() > 0)
        Dim BookId As Integer = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetId("vbClientes")
        Dim Table As String = New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook(BookId).HeaderTableName

        ' Each update is expected to return 0. After this first one the two sheet rows are in the
        ' header table.
        Assert.Equal(0, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual.UpdateVirtualBook(BookId))
        Dim Rows As DataTable = SqlHelper.ExecuteDatatable("select Clave, Nombre, Saldo from " & Table & " order by Clave", cs)
        Assert.Equal(2, Rows.Rows.Count)
        Assert.Equal("C01", Rows.Rows(0)("Clave").ToString.Trim)
        Assert.Equal("Acme", Rows.Rows(0)("Nombre").ToString.Trim)
        Assert.Equal(10.5, CDbl(Rows.Rows(0)("Saldo")))

        ' Rewrites the same file: C01 is gone, C02 has a new name and amount, and C03 is new.
        WriteClientsWorkbook("CoreFoundationTests_clients.xls", New Object() {"C02", "Beta Nueva", 4}, New Object() {"C03", "Gamma", 1})
        Assert.Equal(0, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual.UpdateVirtualBook(BookId))
        Rows = SqlHelper.ExecuteDatatable("select Clave, Nombre, Saldo from " & Table & " order by Clave", cs)
        ' After the update only the file's keys remain: C01 is removed, C02 is updated and C03 is
        ' added.
        Assert.Equal({"C02", "C03"}, Rows.Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim).ToArray)
        Assert.Equal("Beta Nueva", Rows.Rows(0)("Nombre").ToString.Trim)

        ' Under a culture with a decimal comma (es-ES) a fractional amount still goes in as one number.
        WriteClientsWorkbook("CoreFoundationTests_clients.xls", New Object() {"C02", "Beta Nueva", 4.25}, New Object() {"C04", "Delta", 2.75})
        Using New CultureScope(New Globalization.CultureInfo("es-ES"))
            Assert.Equal(0, MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookVirtual.UpdateVirtualBook(BookId))
        End Using
        Rows = SqlHelper.ExecuteDatatable("select Clave, Saldo from " & Table & " order by Clave", cs)
        ' C01 and C03 are gone and C04 is added. The amounts are read back with invariant
        ' formatting, so 4.25 and 2.75 must arrive as those numbers.
        Assert.Equal({"C02:4.25", "C04:2.75"}, Rows.Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim & ":" & CDbl(r("Saldo")).ToString(Globalization.CultureInfo.InvariantCulture)).ToArray)
    End Sub

    ''' <summary>A saved report whose name and settings change is saved again with them, and its delete counts the row.</summary>
    <Fact>
    Public Sub Report_ChangedAndSavedAgain_KeepsItsNameAndSettings_AndItsDeleteCountsTheRow()
        Dim cs As String = NewEbookDatabase()
        Dim Report As New MINETRA.CoreFoundation.eBook.CLS_Reportes With {.Nombre = "Ventas", .Cadena = "Ventas del mes", .SentenciaSql = "select * from dbENC1"}
        ' The first Save returns the new row's Id, which is kept on the object so the next Save
        ' updates that row.
        Report.Id = Report.Save()
        Assert.True(Report.Id > 0)

        Report.Nombre = "VentasPorMes"
        Report.Basico = True
        Report.Tablero = 4
        Report.CommonTemplate = True
        ' On a report that already has an Id, Save returns the count of rows changed (1), not the
        ' Id.
        Assert.Equal(1, Report.Save())
        ' Reads the stored columns straight from dbCONF_REPORTES to check that every changed
        ' setting was written.
        Dim Row As DataRow = SqlHelper.ExecuteDatatable("SELECT NOMBRE, BASICO, TABLERO, COMMON_TEMPLATE FROM dbCONF_REPORTES WHERE ID = " & Report.Id, cs).Rows(0)
        Assert.Equal("VentasPorMes", Row("NOMBRE").ToString.Trim)
        Assert.True(CBool(Row("BASICO")))
        Assert.Equal(4, CInt(Row("TABLERO")))
        Assert.True(CBool(Row("COMMON_TEMPLATE")))
        ' deletelog returns the rows it deleted: 1, the report saved above.
        Assert.Equal(1, Report.deletelog())
    End Sub

    ''' <summary>A date and an amount typed as a day-first, decimal-comma culture (es-ES) writes them are found in their helps.</summary>
    <Fact>
    Public Sub HelpValue_DateAndAmountTypedInTheUsersCulture_AreFoundInTheirHelps()
        Dim cs As String = NewEbookDatabase()
        ' Two helps over dbVencimientos, inserted in order, so entry 1 looks up the Dia column and
        ' entry 2 the Monto column. The stored values are 25 December 2024 and 1.5.
        SqlHelper.ExecuteNonQuery("CREATE TABLE dbVencimientos (Dia datetime, Monto decimal(10,2)); INSERT INTO dbVencimientos (Dia, Monto) VALUES ('20241225', 1.5); " &
                                  "INSERT INTO dbTAB_EST (DESCRIP, TABNOM, CAMPO1, ESTATUS) VALUES ('AYUDA-Dias', 'dbVencimientos', 'Dia', 'A'); " &
                                  "INSERT INTO dbTAB_EST (DESCRIP, TABNOM, CAMPO1, ESTATUS) VALUES ('AYUDA-Montos', 'dbVencimientos', 'Monto', 'A')", cs)
        Using New CultureScope(New Globalization.CultureInfo("es-ES"))
            ' The day-first text 25/12/2024 must match the stored date while es-ES is in force.
            Assert.True(New MINETRA.CoreFoundation.eBook.CLS_TAB_EST(1).ExisteenAyuda("25/12/2024"))
            ' 1,5 written with a decimal comma must match the stored 1.5.
            Assert.True(New MINETRA.CoreFoundation.eBook.CLS_TAB_EST(2).ExisteenAyuda("1,5"))
        End Using
    End Sub

    <Fact>
    Public Sub LicenceService_IsAskedAndItsRefusalReachesTheCaller()
        Dim Proxy As New Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        ' Assert.Throws needs exactly Exception from LicenseServiceActive, while ValidateLicense
        ' may throw any exception type.
        Assert.Throws(Of Exception)(Function() Proxy.LicenseServiceActive())
        Assert.ThrowsAny(Of Exception)(Function() Proxy.ValidateLicense(New CHK_NET.EntityObjects.CLS_LicenseInfo With {.SerialKey = "LVX-0000-0000"}))
    End Sub

End Class
