' Holds one lot detail row: a document id, a lot id and a returned flag, with FieldName giving
' each property's column name.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_FirmasPorLoteDETInfo

    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const IdDocumento As String = "IdDocumento"
        Public Const IdLote As String = "IdLote"
        Public Const Devuelto As String = "Devuelto"
    End Class

    Public Property Id As Integer
    Public Property IdDocumento As Integer
    Public Property IdLote As Integer
    Public Property Devuelto As Boolean

End Class
End Namespace
