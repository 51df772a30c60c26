Namespace eBOOK
''' <summary>
''' Recálculo de fórmulas: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class EP150010
    Inherits frmPlainOption

    Public Sub New()
        Me.Text = "Recálculo de fórmulas"
    End Sub
End Class
End Namespace
