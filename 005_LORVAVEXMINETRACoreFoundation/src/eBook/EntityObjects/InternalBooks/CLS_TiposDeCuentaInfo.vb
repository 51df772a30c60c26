' Holds only three string keys, with Id mapped to "Num_Doc"; it stores no values.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_TiposDeCuentaInfo

    Public Class FieldNames
        Public Const Tipo As String = "Tipo"
        Public Const Descripcion As String = "Descripcion"
        Public Const Id As String = "Num_Doc"
    End Class
End Class
End Namespace
