' Loads one accounting-system object into three text editors and a property grid, which share the
' same object. On OK the trimmed texts are copied back and the object is saved. Changes made in
' the property grid are therefore saved together with the editors' values. An exception is shown
' and keeps the dialog open.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits an accounting system: code, name and description, and the books and catalogs it
''' uses. The code cannot be changed once it is saved (IsEditing).
''' </summary>
Public Class xEBD210010

    Public Property AccountingSystemInfo As CLS_AccountingSystemInfo
    Public Property IsEditing As Boolean

    Private Sub xEBD210010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A missing object means a new system is being added.
        If AccountingSystemInfo Is Nothing Then AccountingSystemInfo = New CLS_AccountingSystemInfo
        ClaveTextEdit.Text = AccountingSystemInfo.Clave
        ' With IsEditing set, the code is shown but cannot be typed over.
        ClaveTextEdit.Properties.ReadOnly = IsEditing
        NombreTextEdit.Text = AccountingSystemInfo.Nombre
        DescripcionTextEdit.Text = AccountingSystemInfo.Descripcion
        AccountingPropertyGrid.SelectedObject = AccountingSystemInfo
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            AccountingSystemInfo.Clave = ClaveTextEdit.Text.Trim
            AccountingSystemInfo.Nombre = NombreTextEdit.Text.Trim
            AccountingSystemInfo.Descripcion = DescripcionTextEdit.Text.Trim
            ' A result of 0 or less sets no dialog result here.
            If (New CLS_AccountingSystemBAL).Save(AccountingSystemInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
