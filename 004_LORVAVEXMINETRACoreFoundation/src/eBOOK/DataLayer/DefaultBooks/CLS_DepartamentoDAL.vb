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

        ''' <summary>
        ''' Id of the help that binds FieldName of the departments book (BookName), created on first
        ''' use with FieldDescription.
        ''' </summary>
        Public Shared Function GetBindingDepartamentos(ByVal BookName As String, ByVal FieldName As String, ByVal FieldDescription As String) As Integer
            Return New CLS_TAB_EST().GetBindingId(BookName, FieldName, FieldDescription)
        End Function

    End Class
End Namespace
