Namespace eBOOK
''' <summary>
''' Actualizar book desde Excel: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmUpdateExcel
    Inherits frmPlainOption

    Public Sub New()
        Me.Text = "Actualizar book desde Excel"
    End Sub
End Class
End Namespace
