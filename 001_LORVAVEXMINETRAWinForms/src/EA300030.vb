''' <summary>
''' A checked list: the caller fills clbOptions, and on OK reads the checked indices.
''' </summary>
Public Class EA300030
End Class
