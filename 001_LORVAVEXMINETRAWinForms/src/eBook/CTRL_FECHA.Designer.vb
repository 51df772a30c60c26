Namespace eBook
Partial Public Class CTRL_FECHA
    Inherits CTRL_BASE

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents dtpField As System.Windows.Forms.DateTimePicker
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dtpField = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'txtField
        '
        Me.txtField.Size = New System.Drawing.Size(125, 20)
        '
        'dtpField
        '
        Me.dtpField.Location = New System.Drawing.Point(115, 2)
        Me.dtpField.Name = "dtpField"
        Me.dtpField.Size = New System.Drawing.Size(144, 20)
        Me.dtpField.TabIndex = 9
        '
        'CTRL_FECHA
        '
        Me.Controls.Add(Me.dtpField)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_FECHA"
        Me.Controls.SetChildIndex(Me.dtpField, 0)
        Me.Controls.SetChildIndex(Me.txtField, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
