Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_CONTENEDOR_MES
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlMes As System.Windows.Forms.Panel
    Friend WithEvents pnlLunes As System.Windows.Forms.Panel
    Friend WithEvents pnlMartes As System.Windows.Forms.Panel
    Friend WithEvents pnlMiercoles As System.Windows.Forms.Panel
    Friend WithEvents pnlJueves As System.Windows.Forms.Panel
    Friend WithEvents pnlViernes As System.Windows.Forms.Panel
    Friend WithEvents pnlSabado As System.Windows.Forms.Panel
    Friend WithEvents pnlDomingo As System.Windows.Forms.Panel
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDia As System.Windows.Forms.Label

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlMes = New System.Windows.Forms.Panel()
        Me.pnlDomingo = New System.Windows.Forms.Panel()
        Me.pnlSabado = New System.Windows.Forms.Panel()
        Me.pnlViernes = New System.Windows.Forms.Panel()
        Me.pnlJueves = New System.Windows.Forms.Panel()
        Me.pnlMiercoles = New System.Windows.Forms.Panel()
        Me.pnlMartes = New System.Windows.Forms.Panel()
        Me.pnlLunes = New System.Windows.Forms.Panel()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDia = New System.Windows.Forms.Label()
        Me.pnlMes.SuspendLayout()
        Me.pnlEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMes
        '
        Me.pnlMes.BackColor = System.Drawing.Color.Silver
        Me.pnlMes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMes.Controls.Add(Me.pnlDomingo)
        Me.pnlMes.Controls.Add(Me.pnlSabado)
        Me.pnlMes.Controls.Add(Me.pnlViernes)
        Me.pnlMes.Controls.Add(Me.pnlJueves)
        Me.pnlMes.Controls.Add(Me.pnlMiercoles)
        Me.pnlMes.Controls.Add(Me.pnlMartes)
        Me.pnlMes.Controls.Add(Me.pnlLunes)
        Me.pnlMes.Location = New System.Drawing.Point(0, 24)
        Me.pnlMes.Name = "pnlMes"
        Me.pnlMes.Size = New System.Drawing.Size(704, 360)
        Me.pnlMes.TabIndex = 1
        '
        'pnlDomingo
        '
        Me.pnlDomingo.BackColor = System.Drawing.Color.Silver
        Me.pnlDomingo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlDomingo.Location = New System.Drawing.Point(600, 0)
        Me.pnlDomingo.Name = "pnlDomingo"
        Me.pnlDomingo.Size = New System.Drawing.Size(100, 358)
        Me.pnlDomingo.TabIndex = 6
        '
        'pnlSabado
        '
        Me.pnlSabado.BackColor = System.Drawing.Color.Silver
        Me.pnlSabado.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSabado.Location = New System.Drawing.Point(500, 0)
        Me.pnlSabado.Name = "pnlSabado"
        Me.pnlSabado.Size = New System.Drawing.Size(100, 358)
        Me.pnlSabado.TabIndex = 5
        '
        'pnlViernes
        '
        Me.pnlViernes.BackColor = System.Drawing.Color.Silver
        Me.pnlViernes.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlViernes.Location = New System.Drawing.Point(400, 0)
        Me.pnlViernes.Name = "pnlViernes"
        Me.pnlViernes.Size = New System.Drawing.Size(100, 358)
        Me.pnlViernes.TabIndex = 4
        '
        'pnlJueves
        '
        Me.pnlJueves.BackColor = System.Drawing.Color.Silver
        Me.pnlJueves.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlJueves.Location = New System.Drawing.Point(300, 0)
        Me.pnlJueves.Name = "pnlJueves"
        Me.pnlJueves.Size = New System.Drawing.Size(100, 358)
        Me.pnlJueves.TabIndex = 3
        '
        'pnlMiercoles
        '
        Me.pnlMiercoles.BackColor = System.Drawing.Color.Silver
        Me.pnlMiercoles.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMiercoles.Location = New System.Drawing.Point(200, 0)
        Me.pnlMiercoles.Name = "pnlMiercoles"
        Me.pnlMiercoles.Size = New System.Drawing.Size(100, 358)
        Me.pnlMiercoles.TabIndex = 2
        '
        'pnlMartes
        '
        Me.pnlMartes.BackColor = System.Drawing.Color.Silver
        Me.pnlMartes.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMartes.Location = New System.Drawing.Point(100, 0)
        Me.pnlMartes.Name = "pnlMartes"
        Me.pnlMartes.Size = New System.Drawing.Size(100, 358)
        Me.pnlMartes.TabIndex = 1
        '
        'pnlLunes
        '
        Me.pnlLunes.BackColor = System.Drawing.Color.Silver
        Me.pnlLunes.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLunes.Location = New System.Drawing.Point(0, 0)
        Me.pnlLunes.Name = "pnlLunes"
        Me.pnlLunes.Size = New System.Drawing.Size(100, 358)
        Me.pnlLunes.TabIndex = 0
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.BackColor = System.Drawing.Color.Silver
        Me.pnlEncabezado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEncabezado.Controls.Add(Me.Label6)
        Me.pnlEncabezado.Controls.Add(Me.Label5)
        Me.pnlEncabezado.Controls.Add(Me.Label4)
        Me.pnlEncabezado.Controls.Add(Me.Label3)
        Me.pnlEncabezado.Controls.Add(Me.Label2)
        Me.pnlEncabezado.Controls.Add(Me.Label1)
        Me.pnlEncabezado.Controls.Add(Me.lblDia)
        Me.pnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezado.Location = New System.Drawing.Point(0, 0)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(704, 24)
        Me.pnlEncabezado.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Blue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(600, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 22)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Domingo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Blue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(500, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Sábado"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Blue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(400, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 22)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Viernes"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Blue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(300, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 22)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Jueves"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Blue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(200, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 22)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Miércoles"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Blue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(100, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Martes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDia
        '
        Me.lblDia.BackColor = System.Drawing.Color.Blue
        Me.lblDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDia.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblDia.ForeColor = System.Drawing.Color.White
        Me.lblDia.Location = New System.Drawing.Point(0, 0)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.Size = New System.Drawing.Size(100, 22)
        Me.lblDia.TabIndex = 0
        Me.lblDia.Text = "Lunes"
        Me.lblDia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CTRL_CONTENEDOR_MES
        '
        Me.Controls.Add(Me.pnlEncabezado)
        Me.Controls.Add(Me.pnlMes)
        Me.Name = "CTRL_CONTENEDOR_MES"
        Me.Size = New System.Drawing.Size(704, 384)
        Me.pnlMes.ResumeLayout(False)
        Me.pnlEncabezado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
