Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC310010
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
        Me.LoginTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.LoginTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PasswordTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'LoginTextEditLabel
        '
        Me.LoginTextEditLabel.Name = "LoginTextEditLabel"
        Me.LoginTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.LoginTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.LoginTextEditLabel.Text = "Usuario:"
        '
        'LoginTextEdit
        '
        Me.LoginTextEdit.Name = "LoginTextEdit"
        Me.LoginTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.LoginTextEdit.Size = New System.Drawing.Size(226, 20)
        Me.LoginTextEdit.TabIndex = 1
        Me.LoginTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'PasswordTextEditLabel
        '
        Me.PasswordTextEditLabel.Name = "PasswordTextEditLabel"
        Me.PasswordTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.PasswordTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.PasswordTextEditLabel.Text = "Contraseña:"
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.PasswordTextEdit.Size = New System.Drawing.Size(226, 20)
        Me.PasswordTextEdit.TabIndex = 3
        Me.PasswordTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PasswordTextEdit.Properties.PasswordChar = "*"c
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(178, 76)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(263, 76)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xPWC310010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 111)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.PasswordTextEdit)
        Me.Controls.Add(Me.PasswordTextEditLabel)
        Me.Controls.Add(Me.LoginTextEdit)
        Me.Controls.Add(Me.LoginTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xPWC310010"
        Me.Text = "Autorización de usuario"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LoginTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LoginTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PasswordTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
