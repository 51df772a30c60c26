Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildHeaderFieldXtraUserControl
    Inherits LORVAVEX.MINETRA.WinForms.CLS_CoreUserControl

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
        Me.components = New System.ComponentModel.Container()
        Me.FieldPromptLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.BaseFieldLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.TabOrderSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FieldValueTextEdit = New DevExpress.XtraEditors.MemoEdit()
        CType(Me.TabOrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FieldPromptLabelControl
        '
        Me.FieldPromptLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FieldPromptLabelControl.Location = New System.Drawing.Point(3, 4)
        Me.FieldPromptLabelControl.Name = "FieldPromptLabelControl"
        Me.FieldPromptLabelControl.Size = New System.Drawing.Size(0, 13)
        Me.FieldPromptLabelControl.TabIndex = 0
        '
        'BaseFieldLabelControl
        '
        Me.BaseFieldLabelControl.Location = New System.Drawing.Point(173, 3)
        Me.BaseFieldLabelControl.Name = "BaseFieldLabelControl"
        Me.BaseFieldLabelControl.Size = New System.Drawing.Size(0, 13)
        Me.BaseFieldLabelControl.TabIndex = 2
        '
        'TabOrderSpinEdit
        '
        Me.TabOrderSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TabOrderSpinEdit.Location = New System.Drawing.Point(225, 0)
        Me.TabOrderSpinEdit.Name = "TabOrderSpinEdit"
        Me.TabOrderSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TabOrderSpinEdit.Properties.IsFloatValue = False
        Me.TabOrderSpinEdit.Properties.Mask.EditMask = "N00"
        Me.TabOrderSpinEdit.Size = New System.Drawing.Size(38, 20)
        Me.TabOrderSpinEdit.TabIndex = 3
        Me.TabOrderSpinEdit.Visible = False
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Name = "ContextMenu1"
        Me.ContextMenu1.Size = New System.Drawing.Size(61, 4)
        '
        'FieldValueTextEdit
        '
        Me.FieldValueTextEdit.Location = New System.Drawing.Point(67, 0)
        Me.FieldValueTextEdit.Name = "FieldValueTextEdit"
        Me.FieldValueTextEdit.Properties.AcceptsReturn = False
        Me.FieldValueTextEdit.Properties.ReadOnly = True
        Me.FieldValueTextEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.FieldValueTextEdit.Size = New System.Drawing.Size(100, 22)
        Me.FieldValueTextEdit.TabIndex = 4
        '
        'BuildHeaderFieldXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FieldValueTextEdit)
        Me.Controls.Add(Me.TabOrderSpinEdit)
        Me.Controls.Add(Me.BaseFieldLabelControl)
        Me.Controls.Add(Me.FieldPromptLabelControl)
        Me.Name = "BuildHeaderFieldXtraUserControl"
        Me.Size = New System.Drawing.Size(266, 22)
        CType(Me.TabOrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FieldPromptLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BaseFieldLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TabOrderSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FieldValueTextEdit As DevExpress.XtraEditors.MemoEdit
End Class
End Namespace
