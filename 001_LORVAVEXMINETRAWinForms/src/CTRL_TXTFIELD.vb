''' <summary>
''' Pairs a prompt label with a text box and exposes each text through a property whose setter
''' ignores Nothing and keeps the current text.
''' </summary>
Public Class CTRL_TXTFIELD

    Public Property FieldPrompt As String
        Get
            Return Me.lblFieldDescription.Text
        End Get
        Set(value As String)
            If value IsNot Nothing Then Me.lblFieldDescription.Text = value
        End Set
    End Property

    Public Property FieldData As String
        Get
            Return Me.txtFieldData.Text
        End Get
        Set(value As String)
            If value IsNot Nothing Then Me.txtFieldData.Text = value
        End Set
    End Property

End Class
