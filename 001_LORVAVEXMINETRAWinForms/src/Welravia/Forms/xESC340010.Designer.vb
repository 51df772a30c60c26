Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC340010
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
        Me.ExecutableTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ExecutableTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ParametersCheckedListBoxControlLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ParametersCheckedListBoxControl = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ExecutableTextEditLabel
        '
        Me.ExecutableTextEditLabel.Name = "ExecutableTextEditLabel"
        Me.ExecutableTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.ExecutableTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ExecutableTextEditLabel.Text = "Ejecutable:"
        '
        'ExecutableTextEdit
        '
        Me.ExecutableTextEdit.Name = "ExecutableTextEdit"
        Me.ExecutableTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.ExecutableTextEdit.Size = New System.Drawing.Size(286, 20)
        Me.ExecutableTextEdit.TabIndex = 1
        Me.ExecutableTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExecutableTextEdit.Properties.ReadOnly = True
        '
        'ParametersCheckedListBoxControlLabel
        '
        Me.ParametersCheckedListBoxControlLabel.Name = "ParametersCheckedListBoxControlLabel"
        Me.ParametersCheckedListBoxControlLabel.Location = New System.Drawing.Point(12, 43)
        Me.ParametersCheckedListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.ParametersCheckedListBoxControlLabel.Text = "Parámetros:"
        '
        'ParametersCheckedListBoxControl
        '
        Me.ParametersCheckedListBoxControl.Name = "ParametersCheckedListBoxControl"
        Me.ParametersCheckedListBoxControl.Location = New System.Drawing.Point(122, 40)
        Me.ParametersCheckedListBoxControl.Size = New System.Drawing.Size(286, 150)
        Me.ParametersCheckedListBoxControl.TabIndex = 3
        Me.ParametersCheckedListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(238, 206)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(323, 206)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xESC340010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 241)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.ParametersCheckedListBoxControl)
        Me.Controls.Add(Me.ParametersCheckedListBoxControlLabel)
        Me.Controls.Add(Me.ExecutableTextEdit)
        Me.Controls.Add(Me.ExecutableTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xESC340010"
        Me.Text = "Parámetros"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ExecutableTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ExecutableTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ParametersCheckedListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ParametersCheckedListBoxControl As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
