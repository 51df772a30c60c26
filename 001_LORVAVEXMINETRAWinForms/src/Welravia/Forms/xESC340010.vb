Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia.Forms
''' <summary>
''' Help for the parameters of a menu option executable: the variables of CLS_MENU.GetParameterOptions
''' are offered checked or not; Parametros returns the checked ones separated by spaces.
''' </summary>
Public Class xESC340010

    Public Property NombreEjecutable As String
    Public Property Parametros As String = ""

    Private Sub xESC340010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ExecutableTextEdit.Text = NombreEjecutable
        Dim present As String() = Parametros.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        For Each entry As DictionaryEntry In (New CLS_MENU).GetParameterOptions()
            Dim index As Integer = ParametersCheckedListBoxControl.Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(entry.Key, String.Format("{0} ({1})", entry.Key, entry.Value)))
            ParametersCheckedListBoxControl.SetItemChecked(index, present.Contains(CStr(entry.Key)))
        Next
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Dim selected As New List(Of String)
        For i As Integer = 0 To ParametersCheckedListBoxControl.Items.Count - 1
            If ParametersCheckedListBoxControl.GetItemChecked(i) Then selected.Add(CStr(ParametersCheckedListBoxControl.GetItemValue(i)))
        Next
        Parametros = String.Join(" ", selected)
    End Sub

End Class
End Namespace
