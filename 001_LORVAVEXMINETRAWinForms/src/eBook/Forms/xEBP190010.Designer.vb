Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBP190010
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
        Me.DocumentTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DocumentTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TargetBookButtonEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.TargetBookButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.MoveCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'DocumentTextEditLabel
        '
        Me.DocumentTextEditLabel.Name = "DocumentTextEditLabel"
        Me.DocumentTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.DocumentTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DocumentTextEditLabel.Text = "Documento:"
        '
        'DocumentTextEdit
        '
        Me.DocumentTextEdit.Name = "DocumentTextEdit"
        Me.DocumentTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.DocumentTextEdit.Size = New System.Drawing.Size(326, 20)
        Me.DocumentTextEdit.TabIndex = 1
        Me.DocumentTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentTextEdit.Properties.ReadOnly = True
        '
        'TargetBookButtonEditLabel
        '
        Me.TargetBookButtonEditLabel.Name = "TargetBookButtonEditLabel"
        Me.TargetBookButtonEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.TargetBookButtonEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.TargetBookButtonEditLabel.Text = "Book destino (F4):"
        '
        'TargetBookButtonEdit
        '
        Me.TargetBookButtonEdit.Name = "TargetBookButtonEdit"
        Me.TargetBookButtonEdit.Location = New System.Drawing.Point(122, 40)
        Me.TargetBookButtonEdit.Size = New System.Drawing.Size(326, 20)
        Me.TargetBookButtonEdit.TabIndex = 3
        Me.TargetBookButtonEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'MoveCheckEdit
        '
        Me.MoveCheckEdit.Name = "MoveCheckEdit"
        Me.MoveCheckEdit.Location = New System.Drawing.Point(12, 68)
        Me.MoveCheckEdit.Size = New System.Drawing.Size(436, 20)
        Me.MoveCheckEdit.TabIndex = 4
        Me.MoveCheckEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MoveCheckEdit.Properties.Caption = "Mover el documento (se borra del book origen)"
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(278, 104)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 7
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(363, 104)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 7
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBP190010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 139)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.MoveCheckEdit)
        Me.Controls.Add(Me.TargetBookButtonEdit)
        Me.Controls.Add(Me.TargetBookButtonEditLabel)
        Me.Controls.Add(Me.DocumentTextEdit)
        Me.Controls.Add(Me.DocumentTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBP190010"
        Me.Text = "Exportar documento"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents DocumentTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DocumentTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TargetBookButtonEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TargetBookButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents MoveCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
