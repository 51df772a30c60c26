Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
    ''' <summary>
    ''' The templates that Excel imports share (dbCONF_DOC.COMMON_TEMPLATE = 1).
    ''' </summary>
    Public Class CLS_EXCEL_IMPORT_LIST

        ''' <summary>
        ''' Every common template: ID_DOC (template key) and DESC_DOC, by description.
        ''' </summary>
        Public Shared Function getAllCommonTemplatesList() As DataTable
            Return SqlHelper.ExecuteDatatable("select cve_doc as ID_DOC, desc_doc as DESC_DOC from dbCONF_DOC where common_template = 1 order by desc_doc", [GLOBAL].CONFIG.CONN_STRING_BOOK)
        End Function

    End Class
End Namespace
