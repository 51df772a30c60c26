Namespace eBOOK
''' <summary>
''' Recálculo de fórmulas: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class EP150010
End Class
End Namespace
