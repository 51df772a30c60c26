' Edits the Minetra parameter text of a button process. Load fills the variable list from the
' menu's parameter options and keeps their keys in m_Tokens at the same positions, so a double
' click can map the list index back to the bare key. OK writes the trimmed text back into
' ProcessInfo.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace eBook
''' <summary>
''' Builds the Minetra parameters of a button process: a double click on a variable adds it to the
''' text. On OK ProcessInfo.MinetraParameters takes the text.
''' </summary>
Public Class xEBC760010

    Public Property ProcessInfo As CLS_ButtonInfo
    Public Property OptionType As Integer
    ''' <summary>
    ''' Runs parallel to the list box: index i holds the key that item i shows as "key (value)".
    ''' </summary>
    Private ReadOnly m_Tokens As New List(Of String)

    Private Sub xEBC760010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Without an object from the caller a new one is made, so the reads below and the write on
        ' OK have a target.
        If ProcessInfo Is Nothing Then ProcessInfo = New CLS_ButtonInfo
        ProgramTextEdit.Text = ProcessInfo.ProgramName
        ParametersMemoEdit.Text = ProcessInfo.MinetraParameters
        For Each entry As DictionaryEntry In (New CLS_MENU).GetParameterOptions()
            m_Tokens.Add(CStr(entry.Key))
            VariablesListBoxControl.Items.Add(String.Format("{0} ({1})", entry.Key, entry.Value))
        Next
    End Sub

    Private Sub VariablesListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles VariablesListBoxControl.DoubleClick
        Dim index As Integer = VariablesListBoxControl.SelectedIndex
        If index < 0 Then Return
        Dim token As String = m_Tokens(index)
        ' Tokens are joined by one space: "A " plus token B gives "A B", and on empty text the
        ' outer Trim drops the leading space, giving "B".
        ParametersMemoEdit.Text = (ParametersMemoEdit.Text.TrimEnd & " " & token).Trim
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        ' Only the parameters are written back; the program name box is not read.
        ProcessInfo.MinetraParameters = ParametersMemoEdit.Text.Trim
    End Sub

End Class
End Namespace
