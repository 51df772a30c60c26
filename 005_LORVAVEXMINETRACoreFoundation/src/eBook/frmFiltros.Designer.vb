Namespace eBook

    Partial Class frmFiltros
        Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

        'Form overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Friend WithEvents pnlPantalla As System.Windows.Forms.Panel
        Friend WithEvents Panel2 As System.Windows.Forms.Panel
        Friend WithEvents lblTitulo As System.Windows.Forms.Label
        Friend WithEvents pnlAreaTrabajo7 As System.Windows.Forms.Panel
        Friend WithEvents grpbuttons7 As System.Windows.Forms.GroupBox
        Friend WithEvents btnAceptar As System.Windows.Forms.Button
        Friend WithEvents btnCancelar As System.Windows.Forms.Button
        Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
        Friend WithEvents stabar As System.Windows.Forms.StatusBar
        Friend WithEvents stabarPanel1 As System.Windows.Forms.StatusBarPanel
        Friend WithEvents stabarPanel2 As System.Windows.Forms.StatusBarPanel
        Public WithEvents pnlAreaTrabajo As System.Windows.Forms.Panel
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
            Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFiltros))
            Me.pnlPantalla = New System.Windows.Forms.Panel
            Me.pnlAreaTrabajo7 = New System.Windows.Forms.Panel
            Me.grpbuttons7 = New System.Windows.Forms.GroupBox
            Me.btnAceptar = New System.Windows.Forms.Button
            Me.btnCancelar = New System.Windows.Forms.Button
            Me.GroupBox15 = New System.Windows.Forms.GroupBox
            Me.pnlAreaTrabajo = New System.Windows.Forms.Panel
            Me.Panel2 = New System.Windows.Forms.Panel
            Me.lblTitulo = New System.Windows.Forms.Label
            Me.stabar = New System.Windows.Forms.StatusBar
            Me.stabarPanel1 = New System.Windows.Forms.StatusBarPanel
            Me.stabarPanel2 = New System.Windows.Forms.StatusBarPanel
            Me.pnlPantalla.SuspendLayout()
            Me.pnlAreaTrabajo7.SuspendLayout()
            Me.grpbuttons7.SuspendLayout()
            Me.GroupBox15.SuspendLayout()
            Me.Panel2.SuspendLayout()
            CType(Me.stabarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.stabarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'pnlPantalla
            '
            Me.pnlPantalla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.pnlPantalla.Controls.Add(Me.pnlAreaTrabajo7)
            Me.pnlPantalla.Controls.Add(Me.Panel2)
            Me.pnlPantalla.Location = New System.Drawing.Point(8, 8)
            Me.pnlPantalla.Name = "pnlPantalla"
            Me.pnlPantalla.Size = New System.Drawing.Size(624, 320)
            Me.pnlPantalla.TabIndex = 59
            '
            'pnlAreaTrabajo7
            '
            Me.pnlAreaTrabajo7.Controls.Add(Me.grpbuttons7)
            Me.pnlAreaTrabajo7.Controls.Add(Me.GroupBox15)
            Me.pnlAreaTrabajo7.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlAreaTrabajo7.Location = New System.Drawing.Point(0, 32)
            Me.pnlAreaTrabajo7.Name = "pnlAreaTrabajo7"
            Me.pnlAreaTrabajo7.Size = New System.Drawing.Size(624, 288)
            Me.pnlAreaTrabajo7.TabIndex = 9
            '
            'grpbuttons7
            '
            Me.grpbuttons7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.grpbuttons7.Controls.Add(Me.btnAceptar)
            Me.grpbuttons7.Controls.Add(Me.btnCancelar)
            Me.grpbuttons7.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.grpbuttons7.Location = New System.Drawing.Point(-136, 226)
            Me.grpbuttons7.Name = "grpbuttons7"
            Me.grpbuttons7.Size = New System.Drawing.Size(752, 56)
            Me.grpbuttons7.TabIndex = 7
            Me.grpbuttons7.TabStop = False
            '
            'btnAceptar
            '
            Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnAceptar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
            Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.btnAceptar.Location = New System.Drawing.Point(528, 16)
            Me.btnAceptar.Name = "btnAceptar"
            Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
            Me.btnAceptar.TabIndex = 2
            Me.btnAceptar.Text = "     &Aceptar"
            '
            'btnCancelar
            '
            Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancelar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
            Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.btnCancelar.Location = New System.Drawing.Point(640, 16)
            Me.btnCancelar.Name = "btnCancelar"
            Me.btnCancelar.Size = New System.Drawing.Size(104, 32)
            Me.btnCancelar.TabIndex = 0
            Me.btnCancelar.Text = "     &Cancelar"
            '
            'GroupBox15
            '
            Me.GroupBox15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.GroupBox15.Controls.Add(Me.pnlAreaTrabajo)
            Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.System
            Me.GroupBox15.Location = New System.Drawing.Point(8, 0)
            Me.GroupBox15.Name = "GroupBox15"
            Me.GroupBox15.Size = New System.Drawing.Size(608, 224)
            Me.GroupBox15.TabIndex = 6
            Me.GroupBox15.TabStop = False
            '
            'pnlAreaTrabajo
            '
            Me.pnlAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
            Me.pnlAreaTrabajo.Location = New System.Drawing.Point(3, 16)
            Me.pnlAreaTrabajo.Name = "pnlAreaTrabajo"
            Me.pnlAreaTrabajo.Size = New System.Drawing.Size(602, 205)
            Me.pnlAreaTrabajo.TabIndex = 0
            '
            'Panel2
            '
            Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
            Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.Panel2.Controls.Add(Me.lblTitulo)
            Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Panel2.Location = New System.Drawing.Point(0, 0)
            Me.Panel2.Name = "Panel2"
            Me.Panel2.Size = New System.Drawing.Size(624, 32)
            Me.Panel2.TabIndex = 0
            '
            'lblTitulo
            '
            Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
            Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblTitulo.ForeColor = System.Drawing.Color.White
            Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
            Me.lblTitulo.Name = "lblTitulo"
            Me.lblTitulo.Size = New System.Drawing.Size(622, 30)
            Me.lblTitulo.TabIndex = 0
            Me.lblTitulo.Text = "SELECCIÓN DE FILTROS PARA EL REPORTE"
            Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            '
            'stabar
            '
            Me.stabar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.stabar.Location = New System.Drawing.Point(0, 332)
            Me.stabar.Name = "stabar"
            Me.stabar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stabarPanel1, Me.stabarPanel2})
            Me.stabar.ShowPanels = True
            Me.stabar.Size = New System.Drawing.Size(640, 16)
            Me.stabar.TabIndex = 60
            Me.stabar.Text = "stabar"
            '
            'stabarPanel1
            '
            Me.stabarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
            Me.stabarPanel1.Text = "<Esc> para regresar"
            Me.stabarPanel1.ToolTipText = "Presione la tecla <ESC> para salir de los filtros"
            Me.stabarPanel1.Width = 123
            '
            'stabarPanel2
            '
            Me.stabarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
            Me.stabarPanel2.Width = 501
            '
            'frmFiltros
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.CancelButton = Me.btnCancelar
            Me.ClientSize = New System.Drawing.Size(640, 348)
            Me.ControlBox = False
            Me.Controls.Add(Me.stabar)
            Me.Controls.Add(Me.pnlPantalla)
            Me.KeyPreview = True
            Me.Name = "frmFiltros"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Minetra"
            Me.pnlPantalla.ResumeLayout(False)
            Me.pnlAreaTrabajo7.ResumeLayout(False)
            Me.grpbuttons7.ResumeLayout(False)
            Me.GroupBox15.ResumeLayout(False)
            Me.Panel2.ResumeLayout(False)
            CType(Me.stabarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.stabarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

#End Region

    End Class

End Namespace
