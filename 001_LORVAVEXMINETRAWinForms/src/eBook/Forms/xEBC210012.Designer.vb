Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC210012
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RuleRadioGroupLabel = New DevExpress.XtraEditors.LabelControl()
        Me.RuleRadioGroup = New DevExpress.XtraEditors.RadioGroup()
        Me.Value1TextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.Value1TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Value2TextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.Value2TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'RuleRadioGroupLabel
        '
        Me.RuleRadioGroupLabel.Name = "RuleRadioGroupLabel"
        Me.RuleRadioGroupLabel.Location = New System.Drawing.Point(12, 15)
        Me.RuleRadioGroupLabel.Size = New System.Drawing.Size(102, 13)
        Me.RuleRadioGroupLabel.Text = "Regla:"
        '
        'RuleRadioGroup
        '
        Me.RuleRadioGroup.Name = "RuleRadioGroup"
        Me.RuleRadioGroup.Location = New System.Drawing.Point(122, 12)
        Me.RuleRadioGroup.Size = New System.Drawing.Size(246, 90)
        Me.RuleRadioGroup.TabIndex = 1
        Me.RuleRadioGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'Value1TextEditLabel
        '
        Me.Value1TextEditLabel.Name = "Value1TextEditLabel"
        Me.Value1TextEditLabel.Location = New System.Drawing.Point(12, 113)
        Me.Value1TextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.Value1TextEditLabel.Text = "Valor:"
        '
        'Value1TextEdit
        '
        Me.Value1TextEdit.Name = "Value1TextEdit"
        Me.Value1TextEdit.Location = New System.Drawing.Point(122, 110)
        Me.Value1TextEdit.Size = New System.Drawing.Size(246, 20)
        Me.Value1TextEdit.TabIndex = 3
        Me.Value1TextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'Value2TextEditLabel
        '
        Me.Value2TextEditLabel.Name = "Value2TextEditLabel"
        Me.Value2TextEditLabel.Location = New System.Drawing.Point(12, 141)
        Me.Value2TextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.Value2TextEditLabel.Text = "Hasta:"
        '
        'Value2TextEdit
        '
        Me.Value2TextEdit.Name = "Value2TextEdit"
        Me.Value2TextEdit.Location = New System.Drawing.Point(122, 138)
        Me.Value2TextEdit.Size = New System.Drawing.Size(246, 20)
        Me.Value2TextEdit.TabIndex = 5
        Me.Value2TextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(198, 174)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 8
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(283, 174)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 8
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC210012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 209)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.Value2TextEdit)
        Me.Controls.Add(Me.Value2TextEditLabel)
        Me.Controls.Add(Me.Value1TextEdit)
        Me.Controls.Add(Me.Value1TextEditLabel)
        Me.Controls.Add(Me.RuleRadioGroup)
        Me.Controls.Add(Me.RuleRadioGroupLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBC210012"
        Me.Text = "Validación de números"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RuleRadioGroupLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RuleRadioGroup As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents Value1TextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Value1TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Value2TextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Value2TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
