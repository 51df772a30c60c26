' Swaps a multi-line memo in for the single-line key box. Editor and EditValue send reads and
' writes to the memo, and the load override lays the memo over txtField and hides txtField. The
' Enter and KeyDown handlers pass the memo's events to the base handlers, so the memo reacts as
' txtField would.
Imports LORVAVEX.EVRERA.EventArguments
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
''' <summary>
''' Control for multi-line TEXTO fields: the memo editor takes the place of txtField.
''' </summary>
Public Class CTRL_MEMO

    Public Event My_TextMessaging(ByVal Sender As Object, ByVal e As CLS_MessageEventArgs)

    Public Sub New(ByVal Field As CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        InitializeComponent()
        m_objField = Field
    End Sub

    Public Overrides Property Editor() As Object
        Get
            ' The memo is chosen lazily on first read, so an editor assigned earlier through the
            ' setter is kept instead.
            If m_Editor Is Nothing Then m_Editor = MemoField
            Return m_Editor
        End Get
        Set(ByVal value As Object)
            m_Editor = value
        End Set
    End Property

    Public Overrides Property EditValue() As Object
        Get
            ' EditValue is resolved at run time on whatever object Editor holds, so a replacement
            ' editor must expose an EditValue member.
            Return Editor.EditValue
        End Get
        Set(ByVal value As Object)
            Editor.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' The memo takes the place, width, length and read-only state that the base load gives txtField.
    ''' </summary>
    Protected Overrides Sub CTRL_BASE_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The base load runs first, because the position and width copied below are read from
        ' txtField after that load.
        MyBase.CTRL_BASE_Load(sender, e)
        If m_objField Is Nothing Then Exit Sub
        With m_objField
            MemoField.Location = txtField.Location
            MemoField.Width = txtField.Width
            ' A Length of 0 or less leaves the memo's own maximum length in place.
            If .Length > 0 Then MemoField.Properties.MaxLength = .Length
            MemoField.Properties.ReadOnly = .Read_Only
            ' A read-only memo is skipped when moving with Tab.
            MemoField.TabStop = Not .Read_Only
            txtField.Visible = False
            ' The comment picture sits 1 pixel right of the memo, at the memo's top.
            PicComment.Location = New Point(MemoField.Location.X + MemoField.Width + 1, MemoField.Location.Y)
            Me.Width = lblFieldDescription.Width + MemoField.Width + PicComment.Width + 5
            Me.Height = MemoField.Height + 2
        End With
    End Sub

    Private Sub MemoField_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles MemoField.Enter
        MyBase.txtField_Enter(sender, e)
    End Sub

    Private Sub MemoField_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MemoField.KeyDown
        MyBase.txtField_KeyDown(sender, e)
    End Sub

End Class
End Namespace
