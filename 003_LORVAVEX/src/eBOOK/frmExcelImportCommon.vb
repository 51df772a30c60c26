Namespace eBOOK
''' <summary>
''' Importar plantilla común de Excel: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmExcelImportCommon
End Class
End Namespace
