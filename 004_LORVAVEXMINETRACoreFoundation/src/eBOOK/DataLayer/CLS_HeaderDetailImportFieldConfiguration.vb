Namespace eBOOK.DataLayer
    ''' <summary>
    ''' One pairing of a header-detail import: the column of the import book (SourceField) copied
    ''' into a column (TargetField) of the header book or, by ConfigType, of the detail book.
    ''' </summary>
    Public Class CLS_HeaderDetailImportFieldConfiguration
        Public Property ConfigType As String = ""
        Public Property SourceField As String = ""
        Public Property TargetField As String = ""
    End Class
End Namespace
