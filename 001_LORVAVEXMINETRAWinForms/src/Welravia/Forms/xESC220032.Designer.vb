Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC220032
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
        Me.ItemsListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.UpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ItemsListBoxControl
        '
        Me.ItemsListBoxControl.Name = "ItemsListBoxControl"
        Me.ItemsListBoxControl.Location = New System.Drawing.Point(12, 12)
        Me.ItemsListBoxControl.Size = New System.Drawing.Size(250, 270)
        Me.ItemsListBoxControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'UpSimpleButton
        '
        Me.UpSimpleButton.Name = "UpSimpleButton"
        Me.UpSimpleButton.Location = New System.Drawing.Point(272, 12)
        Me.UpSimpleButton.Size = New System.Drawing.Size(76, 23)
        Me.UpSimpleButton.Text = "Subir"
        Me.UpSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DownSimpleButton
        '
        Me.DownSimpleButton.Name = "DownSimpleButton"
        Me.DownSimpleButton.Location = New System.Drawing.Point(272, 41)
        Me.DownSimpleButton.Size = New System.Drawing.Size(76, 23)
        Me.DownSimpleButton.Text = "Bajar"
        Me.DownSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(182, 295)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(268, 295)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xESC220032
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 330)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.DownSimpleButton)
        Me.Controls.Add(Me.UpSimpleButton)
        Me.Controls.Add(Me.ItemsListBoxControl)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xESC220032"
        Me.Text = "Reordenar elementos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ItemsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents UpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
