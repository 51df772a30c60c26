Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookHeaderXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ClientXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.SuspendLayout()
        '
        'ClientXtraScrollableControl
        '
        Me.ClientXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientXtraScrollableControl.Location = New System.Drawing.Point(0, 0)
        Me.ClientXtraScrollableControl.Name = "ClientXtraScrollableControl"
        Me.ClientXtraScrollableControl.Size = New System.Drawing.Size(578, 170)
        Me.ClientXtraScrollableControl.TabIndex = 1
        '
        'BookHeaderXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientXtraScrollableControl)
        Me.Name = "BookHeaderXtraUserControl"
        Me.Size = New System.Drawing.Size(578, 170)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClientXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl

End Class
End Namespace
