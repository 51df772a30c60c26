Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Controls
''' <summary>
''' A free label that a template shows among its fields (a complementary control of type Label). In
''' the template designer (IsInEditMode) it can be dragged to its place and its text edited with a
''' double-click; the designer saves its location, size and text into ControlConfig.
''' </summary>
Public Class CTRL_ComplementaryLabelXtraUserControl

    Private m_ControlConfig As CLS_ComplementaryTemplateControlInfo
    Private m_DragStart As Point
    Private m_Dragging As Boolean

    Public Property IsInEditMode As Boolean

    Public Property ControlConfig As CLS_ComplementaryTemplateControlInfo
        Get
            Return m_ControlConfig
        End Get
        Set(ByVal value As CLS_ComplementaryTemplateControlInfo)
            m_ControlConfig = value
            If value IsNot Nothing Then
                LabelControl.Text = value.Caption
                If Not String.IsNullOrEmpty(value.Name) Then Me.Name = value.Name
            End If
        End Set
    End Property

    ''' <summary>
    ''' A label takes no part in the capture order, so the tab-order view leaves it as it is.
    ''' </summary>
    Public Sub ModificaViewTabOrder(ByVal ViewTabOrder As Boolean)
    End Sub

    Private Sub LabelControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelControl.MouseDown
        If IsInEditMode AndAlso e.Button = MouseButtons.Left Then
            m_Dragging = True
            m_DragStart = e.Location
        End If
    End Sub

    Private Sub LabelControl_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelControl.MouseMove
        If m_Dragging Then
            Me.Location = New Point(Math.Max(0, Me.Left + e.X - m_DragStart.X), Math.Max(0, Me.Top + e.Y - m_DragStart.Y))
        End If
    End Sub

    Private Sub LabelControl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelControl.MouseUp
        m_Dragging = False
    End Sub

    Private Sub LabelControl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LabelControl.DoubleClick
        If Not IsInEditMode Then Exit Sub
        Dim sText As String = InputBox("Texto de la etiqueta:", "Etiqueta", LabelControl.Text)
        If sText <> "" Then
            LabelControl.Text = sText
            If m_ControlConfig IsNot Nothing Then m_ControlConfig.Caption = sText
        End If
    End Sub

End Class
End Namespace
