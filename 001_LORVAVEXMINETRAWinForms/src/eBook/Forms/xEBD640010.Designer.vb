Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD640010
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
        Me.FlyoutMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FlyoutMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FieldsListBoxControlLabel
        '
        Me.FieldsListBoxControlLabel.Name = "FieldsListBoxControlLabel"
        Me.FieldsListBoxControlLabel.Location = New System.Drawing.Point(12, 15)
        Me.FieldsListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.FieldsListBoxControlLabel.Text = "Campos:"
        '
        'FieldsListBoxControl
        '
        Me.FieldsListBoxControl.Name = "FieldsListBoxControl"
        Me.FieldsListBoxControl.Location = New System.Drawing.Point(122, 12)
        Me.FieldsListBoxControl.Size = New System.Drawing.Size(426, 120)
        Me.FieldsListBoxControl.TabIndex = 1
        Me.FieldsListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FlyoutMemoEditLabel
        '
        Me.FlyoutMemoEditLabel.Name = "FlyoutMemoEditLabel"
        Me.FlyoutMemoEditLabel.Location = New System.Drawing.Point(12, 143)
        Me.FlyoutMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FlyoutMemoEditLabel.Text = "Texto (HTML):"
        '
        'FlyoutMemoEdit
        '
        Me.FlyoutMemoEdit.Name = "FlyoutMemoEdit"
        Me.FlyoutMemoEdit.Location = New System.Drawing.Point(122, 140)
        Me.FlyoutMemoEdit.Size = New System.Drawing.Size(426, 160)
        Me.FlyoutMemoEdit.TabIndex = 3
        Me.FlyoutMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(378, 316)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(463, 316)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBD640010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 351)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.FlyoutMemoEdit)
        Me.Controls.Add(Me.FlyoutMemoEditLabel)
        Me.Controls.Add(Me.FieldsListBoxControl)
        Me.Controls.Add(Me.FieldsListBoxControlLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBD640010"
        Me.Text = "Texto del aviso"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents FieldsListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FieldsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents FlyoutMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FlyoutMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
