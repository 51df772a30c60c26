' Shows a CLS_SubConjuntosIntegradorInfo in a property grid and saves it through
' CLS_SubConjuntosIntegradorBAL on OK. When the caller passes none, an empty one is created.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits the relation of a subset with an integrator; saved on OK.
''' </summary>
Public Class xEBC890010

    Public Property SubConjuntosIntegradorInfo As CLS_SubConjuntosIntegradorInfo

    Private Sub xEBC890010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The created object stays in the property, so the caller can read it once the dialog
        ' closes.
        If SubConjuntosIntegradorInfo Is Nothing Then SubConjuntosIntegradorInfo = New CLS_SubConjuntosIntegradorInfo
        InfoPropertyGrid.SelectedObject = SubConjuntosIntegradorInfo
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            ' Only a positive Save result closes with OK; zero or less leaves DialogResult unset
            ' here.
            If (New CLS_SubConjuntosIntegradorBAL).Save(SubConjuntosIntegradorInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC890010.Save: {0}", ex.Message))
            ' After an error, None keeps the dialog open with the edited values.
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
