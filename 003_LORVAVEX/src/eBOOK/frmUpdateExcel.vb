Namespace eBOOK
''' <summary>
''' Actualizar book desde Excel: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmUpdateExcel
End Class
End Namespace
