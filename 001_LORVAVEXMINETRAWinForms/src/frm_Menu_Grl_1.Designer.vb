<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Menu_Grl_1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents StaStrip As System.Windows.Forms.StatusStrip
    Public WithEvents stalblFormName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblUserName As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents stalblProgramMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblMessages As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblFlags As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents stalblHour As System.Windows.Forms.ToolStripStatusLabel
    Protected Friend WithEvents stapgbProgress As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents CtrL_COMMONTOOLS1 As LORVAVEX.MINETRA.WinForms.CTRL_COMMONTOOLS

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TmrHora As System.Windows.Forms.Timer
    Protected WithEvents pnlTools As System.Windows.Forms.Panel
    Public WithEvents pnlHeader As System.Windows.Forms.Panel
    Public WithEvents pnlCentro As System.Windows.Forms.Panel

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Menu_Grl_1))
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.pnlTools = New System.Windows.Forms.Panel()
        Me.CtrL_COMMONTOOLS1 = New LORVAVEX.MINETRA.WinForms.CTRL_COMMONTOOLS()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.TmrHora = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StaStrip = New System.Windows.Forms.StatusStrip()
        Me.stalblFormName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblProgramMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stapgbProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.stalblMessages = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblFlags = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stalblHour = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlTools.SuspendLayout()
        Me.StaStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCentro
        '
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(0, 64)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(752, 391)
        Me.pnlCentro.TabIndex = 1
        '
        'pnlTools
        '
        Me.pnlTools.Controls.Add(Me.CtrL_COMMONTOOLS1)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTools.Location = New System.Drawing.Point(710, 64)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(42, 391)
        Me.pnlTools.TabIndex = 5
        '
        'CtrL_COMMONTOOLS1
        '
        Me.CtrL_COMMONTOOLS1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CtrL_COMMONTOOLS1.keyDescriptions = New String() {"Configuración de Permisos", "Configuración books", "Usuarios y contraseñas", "Licencia y proyectos", "Configuración de ejecutables", "Configuración de menus", "___ Consulta bitacora"}
        Me.CtrL_COMMONTOOLS1.keyNames = New String() {"F2", "F6", "F8", "F9", "F10", "F12", "Ctrl>+<B"}
        Me.CtrL_COMMONTOOLS1.Location = New System.Drawing.Point(0, 0)
        Me.CtrL_COMMONTOOLS1.Name = "CtrL_COMMONTOOLS1"
        Me.CtrL_COMMONTOOLS1.Size = New System.Drawing.Size(42, 391)
        Me.CtrL_COMMONTOOLS1.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(752, 64)
        Me.pnlHeader.TabIndex = 0
        '
        'StaStrip
        '
        Me.StaStrip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stalblFormName, Me.stalblVersion, Me.stalblUserName, Me.stalblProgramMessage, Me.stapgbProgress, Me.stalblMessages, Me.stalblFlags, Me.stalblDate, Me.stalblHour})
        Me.StaStrip.Location = New System.Drawing.Point(0, 455)
        Me.StaStrip.Name = "StaStrip"
        Me.StaStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StaStrip.ShowItemToolTips = True
        Me.StaStrip.Size = New System.Drawing.Size(752, 25)
        Me.StaStrip.TabIndex = 63
        Me.StaStrip.Text = "StaStrip"
        '
        'stalblFormName
        '
        Me.stalblFormName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblFormName.Image = My.Resources.Resources.win_32_hot
        Me.stalblFormName.Name = "stalblFormName"
        Me.stalblFormName.Size = New System.Drawing.Size(87, 20)
        Me.stalblFormName.Text = "FormName"
        Me.stalblFormName.ToolTipText = "Form Name"
        '
        'stalblVersion
        '
        Me.stalblVersion.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblVersion.Name = "stalblVersion"
        Me.stalblVersion.Size = New System.Drawing.Size(114, 20)
        Me.stalblVersion.Text = "Assembly Version"
        Me.stalblVersion.ToolTipText = "Assembly Version"
        '
        'stalblUserName
        '
        Me.stalblUserName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblUserName.Image = My.Resources.Resources.user_32_hot
        Me.stalblUserName.Name = "stalblUserName"
        Me.stalblUserName.Size = New System.Drawing.Size(84, 20)
        Me.stalblUserName.Text = "UserName"
        Me.stalblUserName.ToolTipText = "User Name"
        '
        'stalblProgramMessage
        '
        Me.stalblProgramMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblProgramMessage.Image = My.Resources.Resources.inf_32
        Me.stalblProgramMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stalblProgramMessage.Name = "stalblProgramMessage"
        Me.stalblProgramMessage.Size = New System.Drawing.Size(137, 20)
        Me.stalblProgramMessage.Spring = True
        Me.stalblProgramMessage.Text = "Program Message"
        Me.stalblProgramMessage.ToolTipText = "Program Message"
        '
        'stapgbProgress
        '
        Me.stapgbProgress.Name = "stapgbProgress"
        Me.stapgbProgress.Size = New System.Drawing.Size(100, 19)
        Me.stapgbProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.stapgbProgress.ToolTipText = "Progress"
        '
        'stalblMessages
        '
        Me.stalblMessages.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblMessages.DoubleClickEnabled = True
        Me.stalblMessages.Image = My.Resources.Resources.mail_32
        Me.stalblMessages.Name = "stalblMessages"
        Me.stalblMessages.Size = New System.Drawing.Size(85, 20)
        Me.stalblMessages.Text = "Messages"
        Me.stalblMessages.ToolTipText = "User Messages"
        '
        'stalblFlags
        '
        Me.stalblFlags.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblFlags.DoubleClickEnabled = True
        Me.stalblFlags.Image = My.Resources.Resources.flag
        Me.stalblFlags.Name = "stalblFlags"
        Me.stalblFlags.Size = New System.Drawing.Size(56, 20)
        Me.stalblFlags.Text = "Flags"
        Me.stalblFlags.ToolTipText = "Flags"
        '
        'stalblDate
        '
        Me.stalblDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblDate.Name = "stalblDate"
        Me.stalblDate.Size = New System.Drawing.Size(35, 20)
        Me.stalblDate.Text = "Date"
        Me.stalblDate.ToolTipText = "Date"
        '
        'stalblHour
        '
        Me.stalblHour.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
        Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stalblHour.Name = "stalblHour"
        Me.stalblHour.Size = New System.Drawing.Size(37, 20)
        Me.stalblHour.Text = "Hour"
        Me.stalblHour.ToolTipText = "Hour"
        '
        'frm_Menu_Grl_1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(752, 480)
        Me.Controls.Add(Me.pnlTools)
        Me.Controls.Add(Me.pnlCentro)
        Me.Controls.Add(Me.StaStrip)
        Me.Controls.Add(Me.pnlHeader)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Menu_Grl_1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Minetra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlTools.ResumeLayout(False)
        Me.StaStrip.ResumeLayout(False)
        Me.StaStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
