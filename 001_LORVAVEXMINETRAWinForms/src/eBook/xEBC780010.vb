Namespace eBook
''' <summary>
''' Input variables of a task of a task list: the tasks before it are listed, and a double click on
''' one adds a reference to its result ({order:module}) to the text. ResultString is the text.
''' </summary>
Public Class xEBC780010

    Public Property StepName As String
    Public Property ResultString As String = ""
    Public Property PriorModuleDescriptions As String()
    Public Property PriorModuleNames As String()
    Public Property CurrentModuleName As String
    Public Property TaskListId As Integer
    Public Property ItemId As String
    Public Property ItemOrder As String

    Private Sub xEBC780010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StepTextEdit.Text = String.Format("{0} {1} ({2})", ItemOrder, StepName, CurrentModuleName)
        ResultMemoEdit.Text = ResultString
        If PriorModuleNames Is Nothing Then Return
        For i As Integer = 0 To PriorModuleNames.Length - 1
            If String.IsNullOrEmpty(PriorModuleNames(i)) Then Continue For
            Dim description As String = If(PriorModuleDescriptions IsNot Nothing AndAlso i < PriorModuleDescriptions.Length, PriorModuleDescriptions(i), "")
            PriorStepsListBoxControl.Items.Add(String.Format("{0} {1} ({2})", i + 1, description, PriorModuleNames(i)))
        Next
    End Sub

    Private Sub PriorStepsListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles PriorStepsListBoxControl.DoubleClick
        Dim index As Integer = PriorStepsListBoxControl.SelectedIndex
        If index < 0 Then Return
        ResultMemoEdit.Text = (ResultMemoEdit.Text.TrimEnd & " " & String.Format("{{{0}:{1}}}", index + 1, PriorModuleNames(index))).Trim
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        ResultString = ResultMemoEdit.Text.Trim
    End Sub

End Class
End Namespace
