Namespace eBOOK
''' <summary>
''' Crear plantilla común de Excel: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmExcelCreateCommonTemplate
End Class
End Namespace
