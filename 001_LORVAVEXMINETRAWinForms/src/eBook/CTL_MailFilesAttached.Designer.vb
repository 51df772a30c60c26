Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTL_MailFilesAttached
    Inherits System.Windows.Forms.UserControl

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
        Me.AttachmentsTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'AttachmentsTextBox
        '
        Me.AttachmentsTextBox.Name = "AttachmentsTextBox"
        Me.AttachmentsTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AttachmentsTextBox.ReadOnly = True
        Me.AttachmentsTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'CTL_MailFilesAttached
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 20)
        Me.Controls.Add(Me.AttachmentsTextBox)
        Me.Name = "CTL_MailFilesAttached"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents AttachmentsTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
