Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
''' <summary>
''' Control for CLAVE fields: a key typed, or picked from the field's help with F4 or a double-click
''' (both handled by CTRL_BASE), filtered by its parent field.
''' </summary>
Public Class CTRL_CLAVE
    Inherits CTRL_BASE

    Public Sub New(ByVal Field As CLS_Template_Fields, ByVal DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)
        m_objField = Field
        ' The key's help also opens from a button at the right of the editor.
        txtField.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis))
        AddHandler txtField.ButtonClick, AddressOf HelpButton_Click
    End Sub

    ''' <summary>The key's editor; its first button opens the help (disabled for a read-only field).</summary>
    Public ReadOnly Property ButtonEdit As DevExpress.XtraEditors.ButtonEdit
        Get
            Return txtField
        End Get
    End Property

    Private Sub HelpButton_Click(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If txtField.Properties.ReadOnly Then Exit Sub
        ShowHelp()
    End Sub

End Class
End Namespace
