Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBA210010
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
        Me.SelectBookXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'SelectBookXtraUserControl1
        '
        Me.SelectBookXtraUserControl1.Name = "SelectBookXtraUserControl1"
        Me.SelectBookXtraUserControl1.Location = New System.Drawing.Point(12, 12)
        Me.SelectBookXtraUserControl1.Size = New System.Drawing.Size(616, 360)
        Me.SelectBookXtraUserControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectBookXtraUserControl1.TabIndex = 0
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(462, 384)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkSimpleButton.TabIndex = 1
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(548, 384)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.TabIndex = 2
        '
        'xEBA210010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.SelectBookXtraUserControl1)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBA210010"
        Me.Text = "Selección de book"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents SelectBookXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
