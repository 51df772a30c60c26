Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC760010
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
        Me.ProgramTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ProgramTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.VariablesListBoxControlLabel = New DevExpress.XtraEditors.LabelControl()
        Me.VariablesListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.ParametersMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ParametersMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ProgramTextEditLabel
        '
        Me.ProgramTextEditLabel.Name = "ProgramTextEditLabel"
        Me.ProgramTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.ProgramTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ProgramTextEditLabel.Text = "Programa:"
        '
        'ProgramTextEdit
        '
        Me.ProgramTextEdit.Name = "ProgramTextEdit"
        Me.ProgramTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.ProgramTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.ProgramTextEdit.TabIndex = 1
        Me.ProgramTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgramTextEdit.Properties.ReadOnly = True
        '
        'VariablesListBoxControlLabel
        '
        Me.VariablesListBoxControlLabel.Name = "VariablesListBoxControlLabel"
        Me.VariablesListBoxControlLabel.Location = New System.Drawing.Point(12, 43)
        Me.VariablesListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.VariablesListBoxControlLabel.Text = "Variables:"
        '
        'VariablesListBoxControl
        '
        Me.VariablesListBoxControl.Name = "VariablesListBoxControl"
        Me.VariablesListBoxControl.Location = New System.Drawing.Point(122, 40)
        Me.VariablesListBoxControl.Size = New System.Drawing.Size(386, 90)
        Me.VariablesListBoxControl.TabIndex = 3
        Me.VariablesListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ParametersMemoEditLabel
        '
        Me.ParametersMemoEditLabel.Name = "ParametersMemoEditLabel"
        Me.ParametersMemoEditLabel.Location = New System.Drawing.Point(12, 141)
        Me.ParametersMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ParametersMemoEditLabel.Text = "Parámetros:"
        '
        'ParametersMemoEdit
        '
        Me.ParametersMemoEdit.Name = "ParametersMemoEdit"
        Me.ParametersMemoEdit.Location = New System.Drawing.Point(122, 138)
        Me.ParametersMemoEdit.Size = New System.Drawing.Size(386, 80)
        Me.ParametersMemoEdit.TabIndex = 5
        Me.ParametersMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(338, 234)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 8
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(423, 234)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 8
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC760010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 269)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.ParametersMemoEdit)
        Me.Controls.Add(Me.ParametersMemoEditLabel)
        Me.Controls.Add(Me.VariablesListBoxControl)
        Me.Controls.Add(Me.VariablesListBoxControlLabel)
        Me.Controls.Add(Me.ProgramTextEdit)
        Me.Controls.Add(Me.ProgramTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBC760010"
        Me.Text = "Constructor de parámetros"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ProgramTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ProgramTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents VariablesListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VariablesListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ParametersMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ParametersMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
