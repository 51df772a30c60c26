' Reads the bank book's header table with plain SQL through the bank data layer's connection
' string. It serves two purposes: a sorted help list and a check of whether a key exists.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBook.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' The banks of the book eBank (key, short name, legal name).
    ''' </summary>
    Public Class CLS_BankBAL

        Private ReadOnly m_BankDAL As New eBOOK.DataLayer.DefaultBooks.CLS_BankDAL

        ''' <summary>
        ''' Looks up the header table from the book name on each call, so both queries follow
        ''' whatever table the book is installed in.
        ''' </summary>
        Private Function HeaderTableName() As String
            Return eBOOK.DataLayer.Functions.GetHeaderTableName(eBOOK.DataLayer.DefaultBooks.CLS_BankDAL.BookName, m_BankDAL.ConnectionString)
        End Function

        ''' <summary>
        ''' Lists only rows with NUM_DOC above zero, sorted by key.
        ''' </summary>
        Public Function GetSimpleHepTable() As DataTable
            Return SqlHelper.ExecuteDatatable(String.Format("select NUM_DOC, {1}, {2}, {3} from [{0}] where NUM_DOC > 0 order by {1}", HeaderTableName(),
                                                            CLS_BankInfo.FieldName.Clave, CLS_BankInfo.FieldName.NombreCorto, CLS_BankInfo.FieldName.RazonSocial), m_BankDAL.ConnectionString)
        End Function

        ''' <summary>
        ''' Counts header rows with NUM_DOC above zero and the given key. The key is trimmed and
        ''' Nothing becomes an empty string, so " 012 " matches "012".
        ''' </summary>
        Public Function ExisteClaveBanco(ByVal Clave As String) As Boolean
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(String.Format("select count(*) from [{0}] where NUM_DOC > 0 and {1} = @CLAVE", HeaderTableName(), CLS_BankInfo.FieldName.Clave),
                                                             New Hashtable From {{"@CLAVE", If(Clave, "").Trim}}, m_BankDAL.ConnectionString, 30)
            Return CInt(dt.Rows(0)(0)) > 0
        End Function

    End Class

End Namespace
