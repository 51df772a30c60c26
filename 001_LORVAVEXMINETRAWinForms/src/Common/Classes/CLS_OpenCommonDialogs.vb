' Shows the application's own modal input forms to ask for a single text value or a date. Their
' labels are set before display, and the value is read only when the form closes with OK. Each
' form lives in a Using block, so it is disposed right after its value has been read.
Imports LORVAVEX.MINETRA.WinForms.Common.Forms

Namespace Common.Classes
Public Class CLS_OpenCommonDialogs

    ''' <summary>
    ''' Returns "" unless the form is closed with OK. NotAllowedNames and the maximum length are
    ''' passed to the xSaveAs form as given.
    ''' </summary>
    Public Shared Function PerformTextParameterDialog(ByVal Instructions As String, ByVal Prompt As String, ByVal TextLength As Integer, ByVal NotAllowedNames As List(Of String)) As String
        Dim srvResultado As String = ""
        Using sasFilenames As New LORVAVEX.MINETRA.WinForms.Common.Forms.xSaveAs
            With sasFilenames
                .InstructionsLabelControl.Text = Instructions
                .PromptLayoutControlItem.Text = Prompt
                .TextEdit.Properties.MaxLength = TextLength
                .NotAllowedNames = NotAllowedNames
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    srvResultado = .SelectedName
                End If
            End With
        End Using
        Return srvResultado
    End Function

    Public Shared Function PerformDateParameterDialog(ByVal Instructions As String, ByVal Prompt As String) As String
        ' The function returns String, so the Date is converted to text on return. If the form is
        ' not accepted, the Date keeps its default value, and that value is what gets converted.
        Dim dtmResultado As Date
        Using BeginEndSelectionTemporal = New LORVAVEX.MINETRA.WinForms.Common.Forms.SimpleDateSelection
            With BeginEndSelectionTemporal
                .InstructionsLabelControl.Text = Instructions
                .DateLayoutControlItem.Text = Prompt
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dtmResultado = .SelectedDate
                End If
            End With
        End Using
        Return dtmResultado
    End Function

    Public Shared Function PerformTextParameterDialog(ByVal Instructions As String, ByVal Prompt As String, ByVal TextLength As Integer, ByVal NotAllowedNames As List(Of String), ByVal DefaultValue As String) As String
        Dim srvResultado As String = ""
        Using sasFilenames As New LORVAVEX.MINETRA.WinForms.Common.Forms.xSaveAs
            With sasFilenames
                .InstructionsLabelControl.Text = Instructions
                .PromptLayoutControlItem.Text = Prompt
                .TextEdit.Properties.MaxLength = TextLength
                ' Prefills the text box so the user edits DefaultValue instead of starting blank.
                .TextEdit.Text = DefaultValue
                .NotAllowedNames = NotAllowedNames
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    srvResultado = .SelectedName
                End If
            End With
        End Using
        Return srvResultado
    End Function
End Class
End Namespace
