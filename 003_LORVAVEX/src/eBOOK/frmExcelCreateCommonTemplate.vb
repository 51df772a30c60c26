Namespace eBOOK
''' <summary>
''' Crear plantilla común de Excel: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmExcelCreateCommonTemplate
    Inherits frmPlainOption

    Public Sub New()
        Me.Text = "Crear plantilla común de Excel"
    End Sub
End Class
End Namespace
