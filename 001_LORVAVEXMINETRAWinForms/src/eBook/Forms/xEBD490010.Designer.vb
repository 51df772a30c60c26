Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD490010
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
        Me.FileButtonEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FileButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.DescripcionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FileButtonEditLabel
        '
        Me.FileButtonEditLabel.Name = "FileButtonEditLabel"
        Me.FileButtonEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.FileButtonEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FileButtonEditLabel.Text = "Archivo:"
        '
        'FileButtonEdit
        '
        Me.FileButtonEdit.Name = "FileButtonEdit"
        Me.FileButtonEdit.Location = New System.Drawing.Point(122, 12)
        Me.FileButtonEdit.Size = New System.Drawing.Size(386, 20)
        Me.FileButtonEdit.TabIndex = 1
        Me.FileButtonEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DescripcionTextEditLabel
        '
        Me.DescripcionTextEditLabel.Name = "DescripcionTextEditLabel"
        Me.DescripcionTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.DescripcionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DescripcionTextEditLabel.Text = "Descripción:"
        '
        'DescripcionTextEdit
        '
        Me.DescripcionTextEdit.Name = "DescripcionTextEdit"
        Me.DescripcionTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.DescripcionTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.DescripcionTextEdit.TabIndex = 3
        Me.DescripcionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(338, 76)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(423, 76)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBD490010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 111)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.DescripcionTextEdit)
        Me.Controls.Add(Me.DescripcionTextEditLabel)
        Me.Controls.Add(Me.FileButtonEdit)
        Me.Controls.Add(Me.FileButtonEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBD490010"
        Me.Text = "Agregar documento digitalizado"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents FileButtonEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FileButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DescripcionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescripcionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
