Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD120010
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
        Me.FieldsListBoxControlLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FieldsListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.ParametersTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ParametersTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FieldsListBoxControlLabel
        '
        Me.FieldsListBoxControlLabel.Name = "FieldsListBoxControlLabel"
        Me.FieldsListBoxControlLabel.Location = New System.Drawing.Point(12, 15)
        Me.FieldsListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.FieldsListBoxControlLabel.Text = "Campos del book:"
        '
        'FieldsListBoxControl
        '
        Me.FieldsListBoxControl.Name = "FieldsListBoxControl"
        Me.FieldsListBoxControl.Location = New System.Drawing.Point(122, 12)
        Me.FieldsListBoxControl.Size = New System.Drawing.Size(326, 200)
        Me.FieldsListBoxControl.TabIndex = 1
        Me.FieldsListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ParametersTextEditLabel
        '
        Me.ParametersTextEditLabel.Name = "ParametersTextEditLabel"
        Me.ParametersTextEditLabel.Location = New System.Drawing.Point(12, 223)
        Me.ParametersTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ParametersTextEditLabel.Text = "Parámetros:"
        '
        'ParametersTextEdit
        '
        Me.ParametersTextEdit.Name = "ParametersTextEdit"
        Me.ParametersTextEdit.Location = New System.Drawing.Point(122, 220)
        Me.ParametersTextEdit.Size = New System.Drawing.Size(326, 20)
        Me.ParametersTextEdit.TabIndex = 3
        Me.ParametersTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(278, 256)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(363, 256)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBD120010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 291)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.ParametersTextEdit)
        Me.Controls.Add(Me.ParametersTextEditLabel)
        Me.Controls.Add(Me.FieldsListBoxControl)
        Me.Controls.Add(Me.FieldsListBoxControlLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBD120010"
        Me.Text = "Parámetros del evento"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents FieldsListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Public WithEvents FieldsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents ParametersTextEditLabel As DevExpress.XtraEditors.LabelControl
    Public WithEvents ParametersTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
