' Defines six field type names, each a constant whose value equals its own name, for comparing
' field type strings.
Namespace eBook.BusinessLayer
Public Class CLS_FIELD_TYPES

    Public Const TEXTO As String = "TEXTO"
    Public Const FECHA As String = "FECHA"
    Public Const CLAVE As String = "CLAVE"
    Public Const NUMERO As String = "NUMERO"
    Public Const ARCHIVO As String = "ARCHIVO"
    Public Const SINO As String = "SINO"

End Class
End Namespace
