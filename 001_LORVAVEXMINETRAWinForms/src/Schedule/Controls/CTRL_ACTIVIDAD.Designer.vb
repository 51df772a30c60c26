Namespace Schedule.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_ACTIVIDAD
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
    Friend WithEvents pnlActividad As System.Windows.Forms.Panel
    Friend WithEvents lblActividad As System.Windows.Forms.Label
    Friend WithEvents lblDuracion As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmStatus As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents dtpMoveItem As System.Windows.Forms.DateTimePicker

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlActividad = New System.Windows.Forms.Panel()
        Me.lblDuracion = New System.Windows.Forms.Label()
        Me.lblActividad = New System.Windows.Forms.Label()
        Me.cmStatus = New System.Windows.Forms.ContextMenu()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpMoveItem = New System.Windows.Forms.DateTimePicker()
        Me.pnlActividad.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlActividad
        '
        Me.pnlActividad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlActividad.BackColor = System.Drawing.Color.White
        Me.pnlActividad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlActividad.Controls.Add(Me.dtpMoveItem)
        Me.pnlActividad.Controls.Add(Me.lblDuracion)
        Me.pnlActividad.Controls.Add(Me.lblActividad)
        Me.pnlActividad.Location = New System.Drawing.Point(0, 0)
        Me.pnlActividad.Name = "pnlActividad"
        Me.pnlActividad.Size = New System.Drawing.Size(264, 72)
        Me.pnlActividad.TabIndex = 0
        '
        'lblDuracion
        '
        Me.lblDuracion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDuracion.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblDuracion.Location = New System.Drawing.Point(0, 8)
        Me.lblDuracion.Name = "lblDuracion"
        Me.lblDuracion.Size = New System.Drawing.Size(8, 48)
        Me.lblDuracion.TabIndex = 1
        '
        'lblActividad
        '
        Me.lblActividad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActividad.BackColor = System.Drawing.Color.White
        Me.lblActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActividad.Location = New System.Drawing.Point(23, 4)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(233, 62)
        Me.lblActividad.TabIndex = 0
        '
        'cmStatus
        '
        Me.cmStatus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem1, Me.MenuItem4, Me.MenuItem2, Me.MenuItem5})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Programado"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "Terminado"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "Cancelado"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "Mover a fecha..."
        '
        'dtpMoveItem
        '
        Me.dtpMoveItem.Location = New System.Drawing.Point(16, 16)
        Me.dtpMoveItem.Name = "dtpMoveItem"
        Me.dtpMoveItem.TabIndex = 2
        Me.dtpMoveItem.Visible = False
        '
        'CTRL_ACTIVIDAD
        '
        Me.Controls.Add(Me.pnlActividad)
        Me.Name = "CTRL_ACTIVIDAD"
        Me.Size = New System.Drawing.Size(264, 72)
        Me.pnlActividad.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
