Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer
Imports Xunit

Public Class CoreFoundationTests

    <Fact>
    Public Sub GetDataTable_RefusesMissingStatementOrConnection()
        Dim ex = Assert.Throws(Of Exception)(Function() ModCommonFunctions.GetDataTable("  ", "Data Source=127.0.0.1"))
        Assert.Equal("No recibí los parámetros completos.", ex.Message)
        Assert.Throws(Of Exception)(Function() ModCommonFunctions.GetDataTable("select 1", Nothing))
    End Sub

End Class
