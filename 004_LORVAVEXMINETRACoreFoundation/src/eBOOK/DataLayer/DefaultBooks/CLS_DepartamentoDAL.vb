Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data layer of the book eDepartamentoContable, the accounting departments.
    ''' </summary>
    Public Class CLS_DepartamentoDAL

        Public Const BookName As String = "eDepartamentoContable"

        ''' <summary>
        ''' The departments (key and description) for a pick list, in the system database.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return GetSimpleHelpTable([GLOBAL].CONFIG.SystemConnectionString)
        End Function

        Public Shared Function GetSimpleHelpTable(ByVal ConnectionString As String) As DataTable
            Dim TableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            Return SqlHelper.ExecuteDatatable(String.Format("select NUM_DOC as Id, CveCtaContable, Descripcion from [{0}] where NUM_DOC > 0 order by CveCtaContable", TableName), ConnectionString)
        End Function

    End Class
End Namespace
