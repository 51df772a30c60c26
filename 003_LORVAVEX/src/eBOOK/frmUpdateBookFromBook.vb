Namespace eBOOK
''' <summary>
''' Actualizar book desde otro book: no business class of the suite performs it yet, so the screen holds only its window.
''' </summary>
Public Class frmUpdateBookFromBook
    Inherits frmPlainOption

    Public Sub New()
        Me.Text = "Actualizar book desde otro book"
    End Sub
End Class
End Namespace
