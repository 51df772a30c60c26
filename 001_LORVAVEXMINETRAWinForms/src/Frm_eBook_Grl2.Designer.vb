<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_eBook_Grl2
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_eBook_Grl2))
        Me.StaBar = New System.Windows.Forms.StatusStrip()
        Me.tslFormName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tslProgramMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tspProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolTitle = New System.Windows.Forms.ToolStrip()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlPantalla = New System.Windows.Forms.Panel()
        Me.StaBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'StaBar
        '
        Me.StaBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslFormName, Me.tslVersion, Me.tslUserName, Me.tslProgramMessage, Me.tspProgress})
        Me.StaBar.Location = New System.Drawing.Point(0, 522)
        Me.StaBar.Name = "StaBar"
        Me.StaBar.Size = New System.Drawing.Size(774, 22)
        Me.StaBar.TabIndex = 0
        Me.StaBar.Text = "StatusStrip1"
        '
        'tslFormName
        '
        Me.tslFormName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslFormName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.win_32_hot
        Me.tslFormName.Name = "tslFormName"
        Me.tslFormName.Size = New System.Drawing.Size(74, 17)
        Me.tslFormName.Text = "FormName"
        Me.tslFormName.ToolTipText = "Form Name"
        '
        'tslVersion
        '
        Me.tslVersion.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslVersion.Name = "tslVersion"
        Me.tslVersion.Size = New System.Drawing.Size(42, 17)
        Me.tslVersion.Text = "Version"
        Me.tslVersion.ToolTipText = "Version"
        '
        'tslUserName
        '
        Me.tslUserName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslUserName.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.user_32_hot
        Me.tslUserName.Name = "tslUserName"
        Me.tslUserName.Size = New System.Drawing.Size(72, 17)
        Me.tslUserName.Text = "UserName"
        Me.tslUserName.ToolTipText = "User Name"
        '
        'tslProgramMessage
        '
        Me.tslProgramMessage.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.tslProgramMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tslProgramMessage.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.inf_32
        Me.tslProgramMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tslProgramMessage.Name = "tslProgramMessage"
        Me.tslProgramMessage.Size = New System.Drawing.Size(571, 17)
        Me.tslProgramMessage.Spring = True
        Me.tslProgramMessage.Text = "Program Message"
        Me.tslProgramMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tslProgramMessage.ToolTipText = "Program Message"
        '
        'tspProgress
        '
        Me.tspProgress.Name = "tspProgress"
        Me.tspProgress.Size = New System.Drawing.Size(100, 16)
        Me.tspProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.tspProgress.Visible = False
        '
        'ToolTitle
        '
        Me.ToolTitle.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolTitle.Location = New System.Drawing.Point(0, 0)
        Me.ToolTitle.Name = "ToolTitle"
        Me.ToolTitle.Size = New System.Drawing.Size(774, 25)
        Me.ToolTitle.TabIndex = 1
        Me.ToolTitle.Text = "ToolTitle"
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.Location = New System.Drawing.Point(8, 22)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(754, 19)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "Form Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPantalla.Location = New System.Drawing.Point(0, 53)
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(773, 466)
        Me.pnlPantalla.TabIndex = 3
        '
        'frm_eBook_Grl2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.pnlPantalla)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ToolTitle)
        Me.Controls.Add(Me.StaBar)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_eBook_Grl2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Minetra"
        Me.StaBar.ResumeLayout(False)
        Me.StaBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tslFormName As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tslVersion As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tslUserName As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents StaBar As System.Windows.Forms.StatusStrip
    Public WithEvents tslProgramMessage As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents ToolTitle As System.Windows.Forms.ToolStrip
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents pnlPantalla As System.Windows.Forms.Panel
    Public WithEvents tspProgress As System.Windows.Forms.ToolStripProgressBar
End Class
