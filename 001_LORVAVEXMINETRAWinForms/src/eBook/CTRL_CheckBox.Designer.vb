Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_CheckBox
    Inherits LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE

    'Form overrides dispose to clean up the component list.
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
        Me.CheckCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckCheckEdit
        '
        Me.CheckCheckEdit.Location = New System.Drawing.Point(124, 1)
        Me.CheckCheckEdit.Name = "CheckCheckEdit"
        Me.CheckCheckEdit.Properties.Caption = "CheckEdit1"
        Me.CheckCheckEdit.Size = New System.Drawing.Size(75, 19)
        Me.CheckCheckEdit.TabIndex = 12
        Me.Controls.Add(Me.CheckCheckEdit)
        '
        'CTRL_CheckBox
        '
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_CheckBox"
        Me.Controls.SetChildIndex(Me.CheckCheckEdit, 0)
        Me.Controls.SetChildIndex(Me.txtField, 0)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CheckCheckEdit As DevExpress.XtraEditors.CheckEdit

End Class
End Namespace
