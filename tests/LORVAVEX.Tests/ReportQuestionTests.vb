' Checks that CLS_ReportBAL.HasQuestions is true for the report id that a dbCONF_VARIABLESX row
' carries in ID_CONF, and false for any other id. It runs on an eBook database built from the
' program's own create script.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports Xunit

''' <summary>A report asks questions before it runs when its variables (dbCONF_VARIABLESX) point at it.</summary>
Public Class ReportQuestionTests
    Inherits KeepsSettingsAndUser

    <Fact>
    Public Sub HasQuestions_OnlyForTheReportItsVariablesPointAt()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ' The settings are read first. The system database is then switched to this test's own
        ' database and published in [GLOBAL].CONFIG, so the create script and the insert below run
        ' against it.
        ResetDatabases(config, True, "ReportQuestionTests")
        config.DbSystem = "ReportQuestionTests"
        [GLOBAL].CONFIG = config
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_VARIABLESX (VARIABLE, DESCRIPCION, ID_CONF) VALUES ('FECHA', 'Fecha de corte', 7)", config.SystemConnectionString)

        Dim Reports As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
        ' Only ID_CONF 7 has a variable row, so report 7 has questions and report 8 has none.
        Assert.True(Reports.HasQuestions(7))
        Assert.False(Reports.HasQuestions(8))
    End Sub

End Class
