<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class xFrmProgress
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
        Me.ProgressBarControl1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.MessageLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ZeroLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CompleteLabelControl = New DevExpress.XtraEditors.LabelControl()
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBarControl1
        '
        Me.ProgressBarControl1.Location = New System.Drawing.Point(12, 27)
        Me.ProgressBarControl1.Name = "ProgressBarControl1"
        Me.ProgressBarControl1.Size = New System.Drawing.Size(434, 18)
        Me.ProgressBarControl1.TabIndex = 0
        '
        'MessageLabelControl
        '
        Me.MessageLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabelControl.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.MessageLabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.MessageLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.MessageLabelControl.Location = New System.Drawing.Point(12, 51)
        Me.MessageLabelControl.Name = "MessageLabelControl"
        Me.MessageLabelControl.Size = New System.Drawing.Size(434, 17)
        Me.MessageLabelControl.TabIndex = 1
        '
        'ZeroLabelControl
        '
        Me.ZeroLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeroLabelControl.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.ZeroLabelControl.Location = New System.Drawing.Point(12, 8)
        Me.ZeroLabelControl.Name = "ZeroLabelControl"
        Me.ZeroLabelControl.Size = New System.Drawing.Size(17, 13)
        Me.ZeroLabelControl.TabIndex = 2
        Me.ZeroLabelControl.Text = "0%"
        '
        'CompleteLabelControl
        '
        Me.CompleteLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompleteLabelControl.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.CompleteLabelControl.Location = New System.Drawing.Point(417, 8)
        Me.CompleteLabelControl.Name = "CompleteLabelControl"
        Me.CompleteLabelControl.Size = New System.Drawing.Size(29, 13)
        Me.CompleteLabelControl.TabIndex = 3
        Me.CompleteLabelControl.Text = "100%"
        '
        'xFrmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 78)
        Me.ControlBox = False
        Me.Controls.Add(Me.CompleteLabelControl)
        Me.Controls.Add(Me.ZeroLabelControl)
        Me.Controls.Add(Me.MessageLabelControl)
        Me.Controls.Add(Me.ProgressBarControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "xFrmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Espere un momento por favor..."
        CType(Me.ProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MessageLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ZeroLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CompleteLabelControl As DevExpress.XtraEditors.LabelControl
    Public WithEvents ProgressBarControl1 As DevExpress.XtraEditors.ProgressBarControl
End Class
