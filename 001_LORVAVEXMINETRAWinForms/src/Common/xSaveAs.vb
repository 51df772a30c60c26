Namespace Common.Forms
''' <summary>
''' Asks for a name to save something under. The name may not be empty nor one of NotAllowedNames
''' (compared without case or surrounding spaces); Aceptar closes with OK and SelectedName holds it.
''' </summary>
Public Class xSaveAs

    Public Property NotAllowedNames As List(Of String)

    Public ReadOnly Property SelectedName As String = ""

    Public Property Intructions As String
        Get
            Return InstructionsLabelControl.Text
        End Get
        Set(ByVal value As String)
            InstructionsLabelControl.Text = value
        End Set
    End Property

    Public Property FieldPrompt As String
        Get
            Return PromptLayoutControlItem.Text
        End Get
        Set(ByVal value As String)
            PromptLayoutControlItem.Text = value
        End Set
    End Property

    Private Sub OkSimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkSimpleButton.Click
        Dim sName As String = TextEdit.Text.Trim
        If sName = "" Then
            MessageBox.Show("Escriba un nombre.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextEdit.Focus()
            Return
        End If
        If NotAllowedNames IsNot Nothing AndAlso NotAllowedNames.Exists(Function(x) String.Compare(If(x, "").Trim, sName, True) = 0) Then
            MessageBox.Show(String.Format("El nombre [{0}] ya existe, escriba otro.", sName), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextEdit.Focus()
            Return
        End If
        _SelectedName = sName
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
