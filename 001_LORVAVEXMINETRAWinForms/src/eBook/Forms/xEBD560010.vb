Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a group of process buttons; saved on OK.
''' </summary>
Public Class xEBD560010

    Public Property GroupInfo As CLS_ButtonsGroup_Info

    Private Sub xEBD560010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If GroupInfo Is Nothing Then GroupInfo = New CLS_ButtonsGroup_Info
        ' CLS_ButtonsGroup_Info marks its properties ReadOnly for a property grid, which also keeps a data
        ' binding from writing them: the boxes show the group here and Aceptar writes them back.
        ClaveTextBox.Text = GroupInfo.Clave
        NombreTextBox.Text = GroupInfo.Nombre
        DescripcionTextBox.Text = GroupInfo.Descripcion
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            GroupInfo.Clave = ClaveTextBox.Text
            GroupInfo.Nombre = NombreTextBox.Text
            GroupInfo.Descripcion = DescripcionTextBox.Text
            If (New CLS_ButtonsGroup_BAL).Save(GroupInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD560010.Save: {0}", ex.Message))
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
