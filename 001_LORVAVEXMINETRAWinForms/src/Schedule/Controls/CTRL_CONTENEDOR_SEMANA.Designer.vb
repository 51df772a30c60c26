Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CTRL_CONTENEDOR_SEMANA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlMartes As System.Windows.Forms.Panel
    Friend WithEvents pnlMiercoles As System.Windows.Forms.Panel
    Friend WithEvents pnlJueves As System.Windows.Forms.Panel
    Friend WithEvents pnlViernes As System.Windows.Forms.Panel
    Friend WithEvents pnlSabado As System.Windows.Forms.Panel
    Friend WithEvents pnlDomingo As System.Windows.Forms.Panel
    Friend WithEvents pnlLunes As Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlMiercoles = New System.Windows.Forms.Panel
        Me.pnlMartes = New System.Windows.Forms.Panel
        Me.pnlLunes = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.pnlDomingo = New System.Windows.Forms.Panel
        Me.pnlSabado = New System.Windows.Forms.Panel
        Me.pnlViernes = New System.Windows.Forms.Panel
        Me.pnlJueves = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.RosyBrown
        Me.Panel1.Controls.Add(Me.pnlMiercoles)
        Me.Panel1.Controls.Add(Me.pnlMartes)
        Me.Panel1.Controls.Add(Me.pnlLunes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 360)
        Me.Panel1.TabIndex = 0
        '
        'pnlMiercoles
        '
        Me.pnlMiercoles.BackColor = System.Drawing.Color.Silver
        Me.pnlMiercoles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMiercoles.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiercoles.Location = New System.Drawing.Point(0, 240)
        Me.pnlMiercoles.Name = "pnlMiercoles"
        Me.pnlMiercoles.Size = New System.Drawing.Size(352, 120)
        Me.pnlMiercoles.TabIndex = 2
        '
        'pnlMartes
        '
        Me.pnlMartes.BackColor = System.Drawing.Color.Silver
        Me.pnlMartes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMartes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMartes.Location = New System.Drawing.Point(0, 120)
        Me.pnlMartes.Name = "pnlMartes"
        Me.pnlMartes.Size = New System.Drawing.Size(352, 120)
        Me.pnlMartes.TabIndex = 1
        '
        'pnlLunes
        '
        Me.pnlLunes.BackColor = System.Drawing.Color.Silver
        Me.pnlLunes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLunes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLunes.Location = New System.Drawing.Point(0, 0)
        Me.pnlLunes.Name = "pnlLunes"
        Me.pnlLunes.Size = New System.Drawing.Size(352, 120)
        Me.pnlLunes.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel2.Controls.Add(Me.pnlDomingo)
        Me.Panel2.Controls.Add(Me.pnlSabado)
        Me.Panel2.Controls.Add(Me.pnlViernes)
        Me.Panel2.Controls.Add(Me.pnlJueves)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(352, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(352, 360)
        Me.Panel2.TabIndex = 1
        '
        'pnlDomingo
        '
        Me.pnlDomingo.BackColor = System.Drawing.Color.Silver
        Me.pnlDomingo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDomingo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDomingo.Location = New System.Drawing.Point(0, 300)
        Me.pnlDomingo.Name = "pnlDomingo"
        Me.pnlDomingo.Size = New System.Drawing.Size(352, 60)
        Me.pnlDomingo.TabIndex = 3
        '
        'pnlSabado
        '
        Me.pnlSabado.BackColor = System.Drawing.Color.Silver
        Me.pnlSabado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSabado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSabado.Location = New System.Drawing.Point(0, 240)
        Me.pnlSabado.Name = "pnlSabado"
        Me.pnlSabado.Size = New System.Drawing.Size(352, 60)
        Me.pnlSabado.TabIndex = 2
        '
        'pnlViernes
        '
        Me.pnlViernes.BackColor = System.Drawing.Color.Silver
        Me.pnlViernes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlViernes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlViernes.Location = New System.Drawing.Point(0, 120)
        Me.pnlViernes.Name = "pnlViernes"
        Me.pnlViernes.Size = New System.Drawing.Size(352, 120)
        Me.pnlViernes.TabIndex = 1
        '
        'pnlJueves
        '
        Me.pnlJueves.BackColor = System.Drawing.Color.Silver
        Me.pnlJueves.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlJueves.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJueves.Location = New System.Drawing.Point(0, 0)
        Me.pnlJueves.Name = "pnlJueves"
        Me.pnlJueves.Size = New System.Drawing.Size(352, 120)
        Me.pnlJueves.TabIndex = 0
        '
        'CTRL_CONTENEDOR_SEMANA
        '
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CTRL_CONTENEDOR_SEMANA"
        Me.Size = New System.Drawing.Size(704, 360)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
