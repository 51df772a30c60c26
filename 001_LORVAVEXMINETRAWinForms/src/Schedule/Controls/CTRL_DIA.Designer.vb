Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_DIA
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
        Me.lblEncabezado = New System.Windows.Forms.Label()
        Me.lblNumeroDia = New System.Windows.Forms.Label()
        Me.lvActividades = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'lblEncabezado
        '
        Me.lblEncabezado.Name = "lblEncabezado"
        Me.lblEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEncabezado.Size = New System.Drawing.Size(150, 18)
        Me.lblEncabezado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEncabezado.BackColor = System.Drawing.Color.SteelBlue
        Me.lblEncabezado.ForeColor = System.Drawing.Color.White
        '
        'lblNumeroDia
        '
        Me.lblNumeroDia.Name = "lblNumeroDia"
        Me.lblNumeroDia.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNumeroDia.Size = New System.Drawing.Size(150, 16)
        Me.lblNumeroDia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvActividades
        '
        Me.lvActividades.Name = "lvActividades"
        Me.lvActividades.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvActividades.View = System.Windows.Forms.View.List
        Me.lvActividades.FullRowSelect = True
        Me.lvActividades.MultiSelect = False
        Me.lvActividades.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'CTRL_DIA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(150, 120)
        Me.Controls.Add(Me.lvActividades)
        Me.Controls.Add(Me.lblNumeroDia)
        Me.Controls.Add(Me.lblEncabezado)
        Me.Name = "CTRL_DIA"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents lblEncabezado As System.Windows.Forms.Label
    Public WithEvents lblNumeroDia As System.Windows.Forms.Label
    Public WithEvents lvActividades As System.Windows.Forms.ListView
End Class
End Namespace
