<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FullScreen_Grl_1
    Inherits System.Windows.Forms.Form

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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlPantalla = New System.Windows.Forms.Panel()
        Me.grpAreaTrabajo = New System.Windows.Forms.GroupBox()
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.StaBar = New System.Windows.Forms.StatusStrip()
        Me.stalblUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblProgramMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stapgbProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.pnlPantalla.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.StaBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Navy
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(848, 30)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Form Title"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.grpAreaTrabajo)
        Me.pnlPantalla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPantalla.Location = New System.Drawing.Point(0, 30)
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(848, 480)
        Me.pnlPantalla.TabIndex = 1
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.pnlCentro)
        Me.grpAreaTrabajo.Controls.Add(Me.pnlHeader)
        Me.grpAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(0, 0)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(848, 480)
        Me.grpAreaTrabajo.TabIndex = 0
        Me.grpAreaTrabajo.TabStop = False
        '
        'pnlCentro
        '
        Me.pnlCentro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCentro.Location = New System.Drawing.Point(3, 136)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(842, 341)
        Me.pnlCentro.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(3, 16)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(842, 120)
        Me.pnlHeader.TabIndex = 0
        '
        'StaBar
        '
        Me.StaBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stalblUserName, Me.stalblProgramMessage, Me.stapgbProgress})
        Me.StaBar.Location = New System.Drawing.Point(0, 510)
        Me.StaBar.Name = "StaBar"
        Me.StaBar.Size = New System.Drawing.Size(848, 22)
        Me.StaBar.TabIndex = 2
        '
        'stalblUserName
        '
        Me.stalblUserName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.stalblUserName.Name = "stalblUserName"
        Me.stalblUserName.Text = "UserName"
        '
        'stalblProgramMessage
        '
        Me.stalblProgramMessage.Name = "stalblProgramMessage"
        Me.stalblProgramMessage.Spring = True
        Me.stalblProgramMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stapgbProgress
        '
        Me.stapgbProgress.Name = "stapgbProgress"
        Me.stapgbProgress.Size = New System.Drawing.Size(100, 16)
        Me.stapgbProgress.Visible = False
        '
        'frm_FullScreen_Grl_1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(848, 532)
        Me.Controls.Add(Me.pnlPantalla)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.StaBar)
        Me.KeyPreview = True
        Me.Name = "frm_FullScreen_Grl_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Minetra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.StaBar.ResumeLayout(False)
        Me.StaBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblTitulo As System.Windows.Forms.Label
    Public WithEvents pnlPantalla As System.Windows.Forms.Panel
    Public WithEvents grpAreaTrabajo As System.Windows.Forms.GroupBox
    Public WithEvents pnlHeader As System.Windows.Forms.Panel
    Public WithEvents pnlCentro As System.Windows.Forms.Panel
    Public WithEvents StaBar As System.Windows.Forms.StatusStrip
    Public WithEvents stalblUserName As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stalblProgramMessage As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stapgbProgress As System.Windows.Forms.ToolStripProgressBar
End Class
