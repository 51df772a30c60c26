<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_COMMONTOOLS
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_COMMONTOOLS))
        Me.toolTools = New System.Windows.Forms.ToolStrip()
        Me.tsbKeys = New System.Windows.Forms.ToolStripButton()
        Me.tsbCalc = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.tsbCalendar = New System.Windows.Forms.ToolStripButton()
        Me.tsbMessages = New System.Windows.Forms.ToolStripButton()
        Me.tsbContacts = New System.Windows.Forms.ToolStripButton()
        Me.tsbFAQ = New System.Windows.Forms.ToolStripButton()
        Me.tsbChangePass = New System.Windows.Forms.ToolStripButton()
        Me.tsbOrganizer = New System.Windows.Forms.ToolStripButton()
        Me.toolTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolTools
        '
        Me.toolTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.toolTools.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.toolTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbKeys, Me.tsbCalc, Me.tsbCalendar, Me.tsbMessages, Me.tsbContacts, Me.tsbFAQ, Me.tsbChangePass, Me.tsbOrganizer, Me.tsbExit})
        Me.toolTools.Location = New System.Drawing.Point(0, 0)
        Me.toolTools.Name = "toolTools"
        Me.toolTools.Size = New System.Drawing.Size(41, 464)
        Me.toolTools.TabIndex = 0
        Me.toolTools.Text = "toolTools"
        '
        'tsbKeys
        '
        Me.tsbKeys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbKeys.Image = CType(resources.GetObject("tsbKeys.Image"), System.Drawing.Image)
        Me.tsbKeys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbKeys.Name = "tsbKeys"
        Me.tsbKeys.Size = New System.Drawing.Size(38, 40)
        Me.tsbKeys.Text = "Keys"
        Me.tsbKeys.ToolTipText = "Ayuda de Teclas"
        '
        'tsbCalc
        '
        Me.tsbCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCalc.Image = CType(resources.GetObject("tsbCalc.Image"), System.Drawing.Image)
        Me.tsbCalc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalc.Name = "tsbCalc"
        Me.tsbCalc.Size = New System.Drawing.Size(38, 40)
        Me.tsbCalc.Text = "Calc"
        Me.tsbCalc.ToolTipText = "Sumadora"
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = My.Resources.Resources.out_32
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(40, 40)
        Me.tsbExit.Text = "Exit"
        '
        'tsbCalendar
        '
        Me.tsbCalendar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCalendar.Image = CType(resources.GetObject("tsbCalendar.Image"), System.Drawing.Image)
        Me.tsbCalendar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendar.Name = "tsbCalendar"
        Me.tsbCalendar.Size = New System.Drawing.Size(38, 40)
        Me.tsbCalendar.Text = "Calendar"
        Me.tsbCalendar.ToolTipText = "Calendario"
        '
        'tsbMessages
        '
        Me.tsbMessages.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMessages.Image = CType(resources.GetObject("tsbMessages.Image"), System.Drawing.Image)
        Me.tsbMessages.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMessages.Name = "tsbMessages"
        Me.tsbMessages.Size = New System.Drawing.Size(38, 40)
        Me.tsbMessages.Text = "Messages"
        Me.tsbMessages.ToolTipText = "Mensajes"
        '
        'tsbContacts
        '
        Me.tsbContacts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbContacts.Image = CType(resources.GetObject("tsbContacts.Image"), System.Drawing.Image)
        Me.tsbContacts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbContacts.Name = "tsbContacts"
        Me.tsbContacts.Size = New System.Drawing.Size(38, 40)
        Me.tsbContacts.Text = "Contacts"
        Me.tsbContacts.ToolTipText = "Directorio"
        '
        'tsbFAQ
        '
        Me.tsbFAQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFAQ.Image = CType(resources.GetObject("tsbFAQ.Image"), System.Drawing.Image)
        Me.tsbFAQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFAQ.Name = "tsbFAQ"
        Me.tsbFAQ.Size = New System.Drawing.Size(38, 40)
        Me.tsbFAQ.Text = "Ask"
        Me.tsbFAQ.ToolTipText = "Preguntas Frecuentes"
        '
        'tsbChangePass
        '
        Me.tsbChangePass.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChangePass.Image = CType(resources.GetObject("tsbChangePass.Image"), System.Drawing.Image)
        Me.tsbChangePass.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChangePass.Name = "tsbChangePass"
        Me.tsbChangePass.Size = New System.Drawing.Size(38, 40)
        Me.tsbChangePass.Text = "ChangePass"
        Me.tsbChangePass.ToolTipText = "Cambiar Password"
        '
        'tsbOrganizer
        '
        Me.tsbOrganizer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOrganizer.Image = CType(resources.GetObject("tsbOrganizer.Image"), System.Drawing.Image)
        Me.tsbOrganizer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOrganizer.Name = "tsbOrganizer"
        Me.tsbOrganizer.Size = New System.Drawing.Size(38, 40)
        Me.tsbOrganizer.Text = "Organizer"
        Me.tsbOrganizer.ToolTipText = "Agenda"
        '
        'CTRL_COMMONTOOLS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.toolTools)
        Me.Name = "CTRL_COMMONTOOLS"
        Me.Size = New System.Drawing.Size(42, 464)
        Me.toolTools.ResumeLayout(False)
        Me.toolTools.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents toolTools As ToolStrip
    Friend WithEvents tsbKeys As ToolStripButton
    Friend WithEvents tsbCalc As ToolStripButton
    Friend WithEvents tsbExit As ToolStripButton
    Friend WithEvents tsbCalendar As ToolStripButton
    Friend WithEvents tsbMessages As ToolStripButton
    Friend WithEvents tsbContacts As ToolStripButton
    Friend WithEvents tsbFAQ As ToolStripButton
    Friend WithEvents tsbChangePass As ToolStripButton
    Friend WithEvents tsbOrganizer As ToolStripButton
End Class
