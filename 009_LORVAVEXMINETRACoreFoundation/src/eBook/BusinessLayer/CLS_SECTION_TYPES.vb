' Defines single-letter codes for header and detail section types.
Namespace eBook.BusinessLayer
Public Class CLS_SECTION_TYPES
    Public Const HEADER As String = "E"
    Public Const DETAIL As String = "D"
End Class
End Namespace
