Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC960011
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
        Me.InfoMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.CopySimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'InfoMemoEdit
        '
        Me.InfoMemoEdit.Name = "InfoMemoEdit"
        Me.InfoMemoEdit.Location = New System.Drawing.Point(12, 12)
        Me.InfoMemoEdit.Size = New System.Drawing.Size(456, 200)
        Me.InfoMemoEdit.TabIndex = 0
        Me.InfoMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoMemoEdit.Properties.ReadOnly = True
        '
        'CopySimpleButton
        '
        Me.CopySimpleButton.Name = "CopySimpleButton"
        Me.CopySimpleButton.Location = New System.Drawing.Point(298, 228)
        Me.CopySimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CopySimpleButton.Text = "Copiar"
        Me.CopySimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CopySimpleButton.TabIndex = 3
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Name = "CloseSimpleButton"
        Me.CloseSimpleButton.Location = New System.Drawing.Point(383, 228)
        Me.CloseSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CloseSimpleButton.Text = "Cerrar"
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.TabIndex = 3
        Me.CloseSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC960011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 263)
        Me.Controls.Add(Me.CloseSimpleButton)
        Me.Controls.Add(Me.CopySimpleButton)
        Me.Controls.Add(Me.InfoMemoEdit)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.CancelButton = Me.CloseSimpleButton
        Me.Name = "xEBC960011"
        Me.Text = "Soporte"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents InfoMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents CopySimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
