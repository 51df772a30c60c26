Namespace Controls
''' <summary>
''' A "please wait" panel laid over a form or control while a background task runs: a caption, a
''' description and, for the progress kinds, a progress bar. It starts hidden.
''' </summary>
Public Class CTRL_LoadingSplash
    Inherits UserControl

    Public Enum eLoadingType
        KBar
        Circle
        Progress
        RoundAndText
        Internal
        Spinning
        etLoadingString
        ShowInScreen
        General
        buttons
        WaitGif
    End Enum

    Private ReadOnly m_Caption As New Label With {.Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 11, FontStyle.Bold)}
    Private ReadOnly m_Description As New Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleCenter}
    Private ReadOnly m_Progress As New ProgressBar With {.Dock = DockStyle.Top, .Height = 18, .Minimum = 0, .Maximum = 100}

    Public ReadOnly Property LoadingType As eLoadingType

    ''' <param name="Parent">The form or control covered.</param>
    ''' <param name="Alignment">Horizontal alignment of the texts (a DevExpress HorzAlignment value).</param>
    Public Sub New(ByVal Parent As Control, ByVal LoadingType As eLoadingType, Optional ByVal Alignment As Object = Nothing)
        Me.LoadingType = LoadingType
        BorderStyle = BorderStyle.FixedSingle
        BackColor = SystemColors.Window
        Size = New Size(320, 80)
        Controls.Add(m_Progress)
        Controls.Add(m_Description)
        Controls.Add(m_Caption)
        m_Progress.Visible = (LoadingType = eLoadingType.Progress OrElse LoadingType = eLoadingType.KBar)
        If Alignment IsNot Nothing AndAlso Alignment.ToString = "Near" Then
            m_Caption.TextAlign = ContentAlignment.MiddleLeft
            m_Description.TextAlign = ContentAlignment.MiddleLeft
        End If
        m_Caption.Text = "Espere un momento..."
        Visible = False
        If Parent IsNot Nothing Then
            Parent.Controls.Add(Me)
            AddHandler Parent.Resize, Sub() CenterOnParent()
        End If
    End Sub

    Private Sub CenterOnParent()
        If Parent Is Nothing Then Return
        Location = New Point(Math.Max(0, (Parent.ClientSize.Width - Width) \ 2), Math.Max(0, (Parent.ClientSize.Height - Height) \ 2))
    End Sub

    Public Overloads Sub Show()
        CenterOnParent()
        BringToFront()
        Visible = True
        Refresh()
    End Sub
    Public Overloads Sub Show(ByVal Caption As String, ByVal Description As String)
        SetCaption(Caption)
        SetDescription(Description)
        Show()
    End Sub

    Public Sub SetCaption(ByVal Caption As String)
        m_Caption.Text = Caption
    End Sub
    Public Sub SetDescription(ByVal Description As String)
        m_Description.Text = Description
    End Sub
    ''' <summary>
    ''' Percentage shown by the progress bar, kept within 0 to 100.
    ''' </summary>
    Public Sub SetProgressValue(ByVal Value As Integer)
        m_Progress.Value = Math.Max(0, Math.Min(100, Value))
    End Sub

End Class
End Namespace
