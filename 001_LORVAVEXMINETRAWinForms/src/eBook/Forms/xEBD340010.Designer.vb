Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD340010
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
        Me.AccountTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AccountTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'AccountTextEditLabel
        '
        Me.AccountTextEditLabel.Name = "AccountTextEditLabel"
        Me.AccountTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.AccountTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.AccountTextEditLabel.Text = "Cuenta contable:"
        '
        'AccountTextEdit
        '
        Me.AccountTextEdit.Name = "AccountTextEdit"
        Me.AccountTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.AccountTextEdit.Size = New System.Drawing.Size(326, 20)
        Me.AccountTextEdit.TabIndex = 1
        Me.AccountTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DescriptionTextEditLabel
        '
        Me.DescriptionTextEditLabel.Name = "DescriptionTextEditLabel"
        Me.DescriptionTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.DescriptionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DescriptionTextEditLabel.Text = "Descripción:"
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(326, 20)
        Me.DescriptionTextEdit.TabIndex = 3
        Me.DescriptionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTextEdit.Properties.ReadOnly = True
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(278, 76)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(363, 76)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBD340010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 111)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.DescriptionTextEdit)
        Me.Controls.Add(Me.DescriptionTextEditLabel)
        Me.Controls.Add(Me.AccountTextEdit)
        Me.Controls.Add(Me.AccountTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBD340010"
        Me.Text = "Cuenta de resultados"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents AccountTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AccountTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
