Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_CONTENEDOR_DIA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents lblFecha As Label
    Friend WithEvents pnlHorario As Panel
    Friend WithEvents pnlActividades As Panel
    Friend WithEvents lblIndicador As Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFecha = New System.Windows.Forms.Label()
        Me.pnlHorario = New System.Windows.Forms.Panel()
        Me.pnlActividades = New System.Windows.Forms.Panel()
        Me.lblIndicador = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblFecha
        '
        Me.lblFecha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFecha.BackColor = System.Drawing.Color.Blue
        Me.lblFecha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFecha.ForeColor = System.Drawing.Color.White
        Me.lblFecha.Location = New System.Drawing.Point(0, 0)
        Me.lblFecha.Name = "lblFecha"
        Me.lblFecha.Size = New System.Drawing.Size(664, 24)
        Me.lblFecha.TabIndex = 0
        Me.lblFecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHorario
        '
        Me.pnlHorario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlHorario.BackColor = System.Drawing.Color.Silver
        Me.pnlHorario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHorario.Location = New System.Drawing.Point(0, 24)
        Me.pnlHorario.Name = "pnlHorario"
        Me.pnlHorario.Size = New System.Drawing.Size(80, 480)
        Me.pnlHorario.TabIndex = 1
        '
        'pnlActividades
        '
        Me.pnlActividades.AllowDrop = True
        Me.pnlActividades.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlActividades.BackColor = System.Drawing.Color.White
        Me.pnlActividades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActividades.Location = New System.Drawing.Point(80, 24)
        Me.pnlActividades.Name = "pnlActividades"
        Me.pnlActividades.Size = New System.Drawing.Size(584, 480)
        Me.pnlActividades.TabIndex = 2
        '
        'lblIndicador
        '
        Me.lblIndicador.BackColor = System.Drawing.Color.Blue
        Me.lblIndicador.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIndicador.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblIndicador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndicador.ForeColor = System.Drawing.Color.White
        Me.lblIndicador.Location = New System.Drawing.Point(0, 504)
        Me.lblIndicador.Name = "lblIndicador"
        Me.lblIndicador.Size = New System.Drawing.Size(664, 24)
        Me.lblIndicador.TabIndex = 3
        Me.lblIndicador.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CTRL_CONTENEDOR_DIA
        '
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Controls.Add(Me.lblIndicador)
        Me.Controls.Add(Me.pnlActividades)
        Me.Controls.Add(Me.pnlHorario)
        Me.Controls.Add(Me.lblFecha)
        Me.Name = "CTRL_CONTENEDOR_DIA"
        Me.Size = New System.Drawing.Size(664, 528)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
