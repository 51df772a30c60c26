Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC780010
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
        Me.StepTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.StepTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PriorStepsListBoxControlLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PriorStepsListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.ResultMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ResultMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'StepTextEditLabel
        '
        Me.StepTextEditLabel.Name = "StepTextEditLabel"
        Me.StepTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.StepTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.StepTextEditLabel.Text = "Tarea:"
        '
        'StepTextEdit
        '
        Me.StepTextEdit.Name = "StepTextEdit"
        Me.StepTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.StepTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.StepTextEdit.TabIndex = 1
        Me.StepTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StepTextEdit.Properties.ReadOnly = True
        '
        'PriorStepsListBoxControlLabel
        '
        Me.PriorStepsListBoxControlLabel.Name = "PriorStepsListBoxControlLabel"
        Me.PriorStepsListBoxControlLabel.Location = New System.Drawing.Point(12, 43)
        Me.PriorStepsListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.PriorStepsListBoxControlLabel.Text = "Tareas previas:"
        '
        'PriorStepsListBoxControl
        '
        Me.PriorStepsListBoxControl.Name = "PriorStepsListBoxControl"
        Me.PriorStepsListBoxControl.Location = New System.Drawing.Point(122, 40)
        Me.PriorStepsListBoxControl.Size = New System.Drawing.Size(386, 110)
        Me.PriorStepsListBoxControl.TabIndex = 3
        Me.PriorStepsListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ResultMemoEditLabel
        '
        Me.ResultMemoEditLabel.Name = "ResultMemoEditLabel"
        Me.ResultMemoEditLabel.Location = New System.Drawing.Point(12, 161)
        Me.ResultMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ResultMemoEditLabel.Text = "Variables:"
        '
        'ResultMemoEdit
        '
        Me.ResultMemoEdit.Name = "ResultMemoEdit"
        Me.ResultMemoEdit.Location = New System.Drawing.Point(122, 158)
        Me.ResultMemoEdit.Size = New System.Drawing.Size(386, 80)
        Me.ResultMemoEdit.TabIndex = 5
        Me.ResultMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(338, 254)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 8
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(423, 254)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 8
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC780010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 289)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.ResultMemoEdit)
        Me.Controls.Add(Me.ResultMemoEditLabel)
        Me.Controls.Add(Me.PriorStepsListBoxControl)
        Me.Controls.Add(Me.PriorStepsListBoxControlLabel)
        Me.Controls.Add(Me.StepTextEdit)
        Me.Controls.Add(Me.StepTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBC780010"
        Me.Text = "Variables de entrada"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents StepTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StepTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PriorStepsListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PriorStepsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ResultMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ResultMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
