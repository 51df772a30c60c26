' Edits a CLS_IntegratorSubset_Info for the configuration in IntegratorConfigInfo and saves it
' through CLS_IntegratorSubset_BAL on OK. The configuration adds its name to the caption and, on
' OK, its Key to the subset.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a subset of an integrator configuration (version 2); saved on OK.
''' </summary>
Public Class xEBC890020

    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info
    Public Property IntegratorSubsetInfo As CLS_IntegratorSubset_Info

    Private Sub xEBC890020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IntegratorSubsetInfo Is Nothing Then IntegratorSubsetInfo = New CLS_IntegratorSubset_Info
        InfoPropertyGrid.SelectedObject = IntegratorSubsetInfo
        ' A caption "Subset" with a configuration named "Sales" gives "Subset - Sales".
        If IntegratorConfigInfo IsNot Nothing Then Me.Text = String.Format("{0} - {1}", Me.Text, IntegratorConfigInfo.Name)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            ' The key is copied at save time, so it replaces any ConfigurationKey edited in the
            ' grid. Without a configuration, the edited key is kept.
            If IntegratorConfigInfo IsNot Nothing Then IntegratorSubsetInfo.ConfigurationKey = IntegratorConfigInfo.Key
            ' Only a positive result closes with OK.
            If (New CLS_IntegratorSubset_BAL).Save(IntegratorSubsetInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC890020.Save: {0}", ex.Message))
            ' After an error, None keeps the dialog open.
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
