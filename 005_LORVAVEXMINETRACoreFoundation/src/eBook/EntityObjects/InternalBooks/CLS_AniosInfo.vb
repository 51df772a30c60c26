' Holds only the column names for year rows (number, key and description) and has no properties.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_AniosInfo

    Public Class FieldNames
        Public Const NumeroAnio = "NumeroAnio"
        Public Const ClaveAnio = "ClaveAnio"
        Public Const DescripcionAnio = "DescripcionAnio"
    End Class
End Class
End Namespace
