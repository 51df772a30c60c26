''' <summary>
''' Chooses the visual theme (skin) of the program.
''' </summary>
Public Class xEBC550010

    ''' <summary>
    ''' These names are shown in the list and, on OK, passed unchanged to SetSkinStyle.
    ''' </summary>
    Private Shared ReadOnly m_Skins As String() = {"DevExpress Style", "Blue", "Sharp", "Office 2010 Blue", "Metropolis", "Metro"}

    Private Sub xEBC550010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SkinsListBoxControl.Items.AddRange(m_Skins)
        ' Preselects the skin now in use, so pressing OK without a choice keeps it.
        SkinsListBoxControl.SelectedItem = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        ' With nothing selected, OK leaves the current skin as it is.
        If SkinsListBoxControl.SelectedItem IsNot Nothing Then DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(CStr(SkinsListBoxControl.SelectedItem))
    End Sub

End Class
