Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Properties of a button of a visual menu (name, type, colour, position and the menu option it
''' opens). The button object is changed in place; the designer saves it with the menu.
''' </summary>
Public Class xEBD390010

    Public Property MenuVisualBotonInfo As CLS_MenuVisualBotonInfo

    Private Sub xEBD390010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InfoPropertyGrid.SelectedObject = MenuVisualBotonInfo
    End Sub

End Class
End Namespace
