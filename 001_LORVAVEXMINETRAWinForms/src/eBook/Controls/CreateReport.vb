Namespace eBook.Controls
''' <summary>
''' Choice between the basic report wizard and the advanced SQL editor.
''' </summary>
Public Class CreateReport
End Class
End Namespace
