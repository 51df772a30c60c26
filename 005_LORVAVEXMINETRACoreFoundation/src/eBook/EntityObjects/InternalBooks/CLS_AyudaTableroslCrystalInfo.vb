' Declares only the column-name constants Clave, Descripcion and IdFiltro in a nested FieldNames
' class; it holds no data.
Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_AyudaTableroslCrystalInfo
    Class FieldNames
        Public Const Clave As String = "Clave"
        Public Const Descripcion As String = "Descripcion"
        Public Const IdFiltro As String = "IdFiltro"
    End Class
End Class
End Namespace
