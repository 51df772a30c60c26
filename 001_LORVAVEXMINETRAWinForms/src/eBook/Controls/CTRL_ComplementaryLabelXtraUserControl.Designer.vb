Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_ComplementaryLabelXtraUserControl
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
        Me.LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'LabelControl
        '
        Me.LabelControl.Name = "LabelControl"
        Me.LabelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl.Text = "Texto de la Etiqueta"
        Me.LabelControl.TabIndex = 0
        '
        'CTRL_ComplementaryLabelXtraUserControl
        '


        Me.Size = New System.Drawing.Size(150, 20)
        Me.Controls.Add(Me.LabelControl)
        Me.Name = "CTRL_ComplementaryLabelXtraUserControl"

        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents LabelControl As DevExpress.XtraEditors.LabelControl
End Class
End Namespace
