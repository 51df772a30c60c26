Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A stored procedure of the ProceduresDb book; it is created in the database as usp_&lt;Name&gt;.
    ''' </summary>
    Public Class CLS_ProceduresDbInfo

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property StoredProcedure As String = ""

    End Class
End Namespace
