Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_MEMO
    Inherits CTRL_BASE

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MemoField = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.MemoField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MemoField
        '
        Me.MemoField.Location = New System.Drawing.Point(122, 1)
        Me.MemoField.Name = "MemoField"
        Me.MemoField.Size = New System.Drawing.Size(250, 60)
        Me.MemoField.TabIndex = 12
        '
        'CTRL_MEMO
        '
        Me.Controls.Add(Me.MemoField)
        Me.Name = "CTRL_MEMO"
        Me.Size = New System.Drawing.Size(395, 62)
        Me.Controls.SetChildIndex(Me.MemoField, 0)
        CType(Me.MemoField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MemoField As DevExpress.XtraEditors.MemoEdit

End Class
End Namespace
