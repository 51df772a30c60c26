' A DataGridView link column that keeps the template field object it was built for.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Controls
Public Class CLS_FieldLinkColumn : Inherits DataGridViewLinkColumn

    Public Property Field() As CLS_Template_Fields

    Public Sub New(ByVal pField As CLS_Template_Fields)
        ' Stored without a null check, and the public setter can replace it later.
        Field = pField
    End Sub

End Class
End Namespace
