Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateReport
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
        Me.rdbBasic = New System.Windows.Forms.RadioButton()
        Me.lblBasic = New System.Windows.Forms.Label()
        Me.rdbAdvanced = New System.Windows.Forms.RadioButton()
        Me.lblAdvanced = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'rdbBasic
        '
        Me.rdbBasic.Name = "rdbBasic"
        Me.rdbBasic.Location = New System.Drawing.Point(20, 12)
        Me.rdbBasic.Size = New System.Drawing.Size(200, 20)
        Me.rdbBasic.Text = "Básica"
        Me.rdbBasic.Checked = True
        Me.rdbBasic.TabIndex = 0
        '
        'lblBasic
        '
        Me.lblBasic.Name = "lblBasic"
        Me.lblBasic.Location = New System.Drawing.Point(38, 36)
        Me.lblBasic.Size = New System.Drawing.Size(500, 35)
        Me.lblBasic.Text = "Utiliza la forma básica para editar el reporte paso a paso con el asistente que te guiará para hacerlo."
        '
        'rdbAdvanced
        '
        Me.rdbAdvanced.Name = "rdbAdvanced"
        Me.rdbAdvanced.Location = New System.Drawing.Point(20, 80)
        Me.rdbAdvanced.Size = New System.Drawing.Size(200, 20)
        Me.rdbAdvanced.Text = "Avanzada"
        Me.rdbAdvanced.TabIndex = 1
        '
        'lblAdvanced
        '
        Me.lblAdvanced.Name = "lblAdvanced"
        Me.lblAdvanced.Location = New System.Drawing.Point(38, 104)
        Me.lblAdvanced.Size = New System.Drawing.Size(500, 35)
        Me.lblAdvanced.Text = "Utiliza la forma avanzada para editar directamente los estatutos de sql que permitirán generar el reporte."
        '
        'CreateReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 170)
        Me.Controls.Add(Me.lblAdvanced)
        Me.Controls.Add(Me.rdbAdvanced)
        Me.Controls.Add(Me.lblBasic)
        Me.Controls.Add(Me.rdbBasic)
        Me.Name = "CreateReport"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents rdbBasic As System.Windows.Forms.RadioButton
    Public WithEvents lblBasic As System.Windows.Forms.Label
    Public WithEvents rdbAdvanced As System.Windows.Forms.RadioButton
    Public WithEvents lblAdvanced As System.Windows.Forms.Label
End Class
End Namespace
