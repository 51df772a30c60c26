Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildFiltersXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.FilterContainerXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.SuspendLayout()
        '
        'FilterContainerXtraScrollableControl
        '
        Me.FilterContainerXtraScrollableControl.Name = "FilterContainerXtraScrollableControl"
        Me.FilterContainerXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterContainerXtraScrollableControl.TabIndex = 0
        '
        'BuildFiltersXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 240)
        Me.Controls.Add(Me.FilterContainerXtraScrollableControl)
        Me.Name = "BuildFiltersXtraUserControl"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents FilterContainerXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl
End Class
End Namespace
