' Holds one payment account record as four auto-implemented properties, with a FieldName class
' giving each property's field name string.
Namespace eBook.EntityObjects.Facturak

    Public Class CLS_CuentaPagoInfo

#Region "Propiedades"

        Public Property Id As Integer
        Public Property Clave As String
        Public Property Descripcion As String
        Public Property CuentaContable As String

#End Region

        Public Class FieldName
            ''' <summary>
            ''' Id maps to NUM_DOC, as in the product classes.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const Clave As String = "Clave"
            Public Const Descripcion As String = "Descripcion"
            Public Const CuentaContable As String = "CuentaContable"
        End Class

    End Class

End Namespace
