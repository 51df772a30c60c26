''' <summary>
''' A list with check boxes: the caller fills lsvOptions, and on OK reads the checked items.
''' </summary>
Public Class frmSimpleMultipleHelp
End Class
