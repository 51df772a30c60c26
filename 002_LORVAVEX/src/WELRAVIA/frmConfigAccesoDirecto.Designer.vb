Imports System.Windows.Forms
Namespace WELRAVIA
Partial Class frmConfigAccesoDirecto
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTitulo As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlPantalla As System.Windows.Forms.Panel
    Friend WithEvents StaBar As System.Windows.Forms.StatusBar
    Friend WithEvents stabarPnl1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StabarPnl2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents grpBotones As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents grpTipo As System.Windows.Forms.GroupBox
    Friend WithEvents rdbPersonal As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSistema As System.Windows.Forms.RadioButton
    Friend WithEvents grpConfiguracion As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOpcionPersonal As System.Windows.Forms.Panel
    Friend WithEvents pnlOpcionSistema As System.Windows.Forms.Panel
    Friend WithEvents txtAccesoDirecto As System.Windows.Forms.TextBox
    Friend WithEvents lblImagenAccesoDirecto As System.Windows.Forms.Label
    Friend WithEvents imgImagenAccesoDirecto As System.Windows.Forms.PictureBox
    Friend WithEvents btnAccesoDirecto As System.Windows.Forms.Button
    Friend WithEvents lblAccesoDirecto As System.Windows.Forms.Label
    Friend WithEvents txtNombreAcceso As System.Windows.Forms.TextBox
    Friend WithEvents lblNombreAcceso As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblDescripcion As System.Windows.Forms.Label
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents pnlGeneral As System.Windows.Forms.Panel
    Friend WithEvents tvOpciones As System.Windows.Forms.TreeView
    Friend WithEvents txtOpcion As System.Windows.Forms.TextBox
    Friend WithEvents lblOpcion As System.Windows.Forms.Label
    Friend WithEvents txtTipo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConfigAccesoDirecto))
        Me.pnlTitulo = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlPantalla = New System.Windows.Forms.Panel()
        Me.grpConfiguracion = New System.Windows.Forms.GroupBox()
        Me.pnlOpcionSistema = New System.Windows.Forms.Panel()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOpcion = New System.Windows.Forms.TextBox()
        Me.lblOpcion = New System.Windows.Forms.Label()
        Me.tvOpciones = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlOpcionPersonal = New System.Windows.Forms.Panel()
        Me.txtAccesoDirecto = New System.Windows.Forms.TextBox()
        Me.lblImagenAccesoDirecto = New System.Windows.Forms.Label()
        Me.imgImagenAccesoDirecto = New System.Windows.Forms.PictureBox()
        Me.btnAccesoDirecto = New System.Windows.Forms.Button()
        Me.lblAccesoDirecto = New System.Windows.Forms.Label()
        Me.pnlGeneral = New System.Windows.Forms.Panel()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lblDescripcion = New System.Windows.Forms.Label()
        Me.txtNombreAcceso = New System.Windows.Forms.TextBox()
        Me.lblNombreAcceso = New System.Windows.Forms.Label()
        Me.grpTipo = New System.Windows.Forms.GroupBox()
        Me.rdbSistema = New System.Windows.Forms.RadioButton()
        Me.rdbPersonal = New System.Windows.Forms.RadioButton()
        Me.grpBotones = New System.Windows.Forms.GroupBox()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.StaBar = New System.Windows.Forms.StatusBar()
        Me.stabarPnl1 = New System.Windows.Forms.StatusBarPanel()
        Me.StabarPnl2 = New System.Windows.Forms.StatusBarPanel()
        Me.pnlTitulo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlPantalla.SuspendLayout()
        Me.grpConfiguracion.SuspendLayout()
        Me.pnlOpcionSistema.SuspendLayout()
        Me.pnlOpcionPersonal.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.grpTipo.SuspendLayout()
        Me.grpBotones.SuspendLayout()
        CType(Me.stabarPnl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StabarPnl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTitulo
        '
        Me.pnlTitulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitulo.Controls.Add(Me.Panel3)
        Me.pnlTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitulo.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitulo.Name = "pnlTitulo"
        Me.pnlTitulo.Size = New System.Drawing.Size(758, 32)
        Me.pnlTitulo.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblTitulo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(756, 32)
        Me.Panel3.TabIndex = 9
        '
        'lblTitulo
        '
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(754, 30)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "CONFIGURACION DE ACCESOS DIRECTOS"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlPantalla.Controls.Add(Me.grpConfiguracion)
        Me.pnlPantalla.Controls.Add(Me.grpTipo)
        Me.pnlPantalla.Controls.Add(Me.grpBotones)
        Me.pnlPantalla.Controls.Add(Me.pnlTitulo)
        Me.pnlPantalla.Location = New System.Drawing.Point(8, 8)
        Me.pnlPantalla.Name = "pnlPantalla"
        Me.pnlPantalla.Size = New System.Drawing.Size(758, 516)
        Me.pnlPantalla.TabIndex = 2
        '
        'grpConfiguracion
        '
        Me.grpConfiguracion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpConfiguracion.Controls.Add(Me.pnlOpcionSistema)
        Me.grpConfiguracion.Controls.Add(Me.pnlOpcionPersonal)
        Me.grpConfiguracion.Controls.Add(Me.pnlGeneral)
        Me.grpConfiguracion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpConfiguracion.Location = New System.Drawing.Point(0, 112)
        Me.grpConfiguracion.Name = "grpConfiguracion"
        Me.grpConfiguracion.Size = New System.Drawing.Size(758, 352)
        Me.grpConfiguracion.TabIndex = 4
        Me.grpConfiguracion.TabStop = False
        Me.grpConfiguracion.Text = "Configuración del Acceso Directo"
        '
        'pnlOpcionSistema
        '
        Me.pnlOpcionSistema.Controls.Add(Me.txtTipo)
        Me.pnlOpcionSistema.Controls.Add(Me.Label1)
        Me.pnlOpcionSistema.Controls.Add(Me.txtOpcion)
        Me.pnlOpcionSistema.Controls.Add(Me.lblOpcion)
        Me.pnlOpcionSistema.Controls.Add(Me.tvOpciones)
        Me.pnlOpcionSistema.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOpcionSistema.Location = New System.Drawing.Point(3, 88)
        Me.pnlOpcionSistema.Name = "pnlOpcionSistema"
        Me.pnlOpcionSistema.Size = New System.Drawing.Size(752, 261)
        Me.pnlOpcionSistema.TabIndex = 1
        '
        'txtTipo
        '
        Me.txtTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTipo.Location = New System.Drawing.Point(456, 232)
        Me.txtTipo.MaxLength = 50
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.ReadOnly = True
        Me.txtTipo.Size = New System.Drawing.Size(248, 20)
        Me.txtTipo.TabIndex = 41
        Me.txtTipo.Text = ""
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(368, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 23)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Tipo"
        '
        'txtOpcion
        '
        Me.txtOpcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtOpcion.Location = New System.Drawing.Point(104, 232)
        Me.txtOpcion.MaxLength = 50
        Me.txtOpcion.Name = "txtOpcion"
        Me.txtOpcion.ReadOnly = True
        Me.txtOpcion.Size = New System.Drawing.Size(240, 20)
        Me.txtOpcion.TabIndex = 39
        Me.txtOpcion.Text = ""
        '
        'lblOpcion
        '
        Me.lblOpcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOpcion.Location = New System.Drawing.Point(16, 232)
        Me.lblOpcion.Name = "lblOpcion"
        Me.lblOpcion.Size = New System.Drawing.Size(80, 23)
        Me.lblOpcion.TabIndex = 38
        Me.lblOpcion.Text = "Opción"
        '
        'tvOpciones
        '
        Me.tvOpciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvOpciones.ImageList = Me.ImageList1
        Me.tvOpciones.Location = New System.Drawing.Point(8, 8)
        Me.tvOpciones.Name = "tvOpciones"
        Me.tvOpciones.Size = New System.Drawing.Size(736, 208)
        Me.tvOpciones.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlOpcionPersonal
        '
        Me.pnlOpcionPersonal.Controls.Add(Me.txtAccesoDirecto)
        Me.pnlOpcionPersonal.Controls.Add(Me.lblImagenAccesoDirecto)
        Me.pnlOpcionPersonal.Controls.Add(Me.imgImagenAccesoDirecto)
        Me.pnlOpcionPersonal.Controls.Add(Me.btnAccesoDirecto)
        Me.pnlOpcionPersonal.Controls.Add(Me.lblAccesoDirecto)
        Me.pnlOpcionPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOpcionPersonal.Location = New System.Drawing.Point(3, 88)
        Me.pnlOpcionPersonal.Name = "pnlOpcionPersonal"
        Me.pnlOpcionPersonal.Size = New System.Drawing.Size(752, 261)
        Me.pnlOpcionPersonal.TabIndex = 0
        '
        'txtAccesoDirecto
        '
        Me.txtAccesoDirecto.Location = New System.Drawing.Point(88, 152)
        Me.txtAccesoDirecto.MaxLength = 199
        Me.txtAccesoDirecto.Name = "txtAccesoDirecto"
        Me.txtAccesoDirecto.Size = New System.Drawing.Size(440, 20)
        Me.txtAccesoDirecto.TabIndex = 32
        Me.txtAccesoDirecto.Text = ""
        '
        'lblImagenAccesoDirecto
        '
        Me.lblImagenAccesoDirecto.Location = New System.Drawing.Point(552, 112)
        Me.lblImagenAccesoDirecto.Name = "lblImagenAccesoDirecto"
        Me.lblImagenAccesoDirecto.Size = New System.Drawing.Size(80, 16)
        Me.lblImagenAccesoDirecto.TabIndex = 35
        Me.lblImagenAccesoDirecto.Text = "Imagen"
        Me.lblImagenAccesoDirecto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imgImagenAccesoDirecto
        '
        Me.imgImagenAccesoDirecto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgImagenAccesoDirecto.Image = CType(resources.GetObject("imgImagenAccesoDirecto.Image"), System.Drawing.Image)
        Me.imgImagenAccesoDirecto.Location = New System.Drawing.Point(552, 32)
        Me.imgImagenAccesoDirecto.Name = "imgImagenAccesoDirecto"
        Me.imgImagenAccesoDirecto.Size = New System.Drawing.Size(80, 72)
        Me.imgImagenAccesoDirecto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgImagenAccesoDirecto.TabIndex = 34
        Me.imgImagenAccesoDirecto.TabStop = False
        '
        'btnAccesoDirecto
        '
        Me.btnAccesoDirecto.Image = CType(resources.GetObject("btnAccesoDirecto.Image"), System.Drawing.Image)
        Me.btnAccesoDirecto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccesoDirecto.Location = New System.Drawing.Point(544, 144)
        Me.btnAccesoDirecto.Name = "btnAccesoDirecto"
        Me.btnAccesoDirecto.Size = New System.Drawing.Size(96, 32)
        Me.btnAccesoDirecto.TabIndex = 33
        Me.btnAccesoDirecto.TabStop = False
        Me.btnAccesoDirecto.Text = "      &Examinar"
        '
        'lblAccesoDirecto
        '
        Me.lblAccesoDirecto.Location = New System.Drawing.Point(88, 120)
        Me.lblAccesoDirecto.Name = "lblAccesoDirecto"
        Me.lblAccesoDirecto.Size = New System.Drawing.Size(144, 23)
        Me.lblAccesoDirecto.TabIndex = 31
        Me.lblAccesoDirecto.Text = "Archivo"
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.txtDescripcion)
        Me.pnlGeneral.Controls.Add(Me.lblDescripcion)
        Me.pnlGeneral.Controls.Add(Me.txtNombreAcceso)
        Me.pnlGeneral.Controls.Add(Me.lblNombreAcceso)
        Me.pnlGeneral.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGeneral.Location = New System.Drawing.Point(3, 16)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(752, 72)
        Me.pnlGeneral.TabIndex = 1
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(136, 40)
        Me.txtDescripcion.MaxLength = 199
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(592, 20)
        Me.txtDescripcion.TabIndex = 39
        Me.txtDescripcion.Text = ""
        '
        'lblDescripcion
        '
        Me.lblDescripcion.Location = New System.Drawing.Point(24, 40)
        Me.lblDescripcion.Name = "lblDescripcion"
        Me.lblDescripcion.Size = New System.Drawing.Size(112, 23)
        Me.lblDescripcion.TabIndex = 38
        Me.lblDescripcion.Text = "Descripción"
        '
        'txtNombreAcceso
        '
        Me.txtNombreAcceso.Location = New System.Drawing.Point(136, 16)
        Me.txtNombreAcceso.MaxLength = 50
        Me.txtNombreAcceso.Name = "txtNombreAcceso"
        Me.txtNombreAcceso.Size = New System.Drawing.Size(184, 20)
        Me.txtNombreAcceso.TabIndex = 37
        Me.txtNombreAcceso.Text = ""
        '
        'lblNombreAcceso
        '
        Me.lblNombreAcceso.Location = New System.Drawing.Point(24, 16)
        Me.lblNombreAcceso.Name = "lblNombreAcceso"
        Me.lblNombreAcceso.Size = New System.Drawing.Size(112, 23)
        Me.lblNombreAcceso.TabIndex = 36
        Me.lblNombreAcceso.Text = "Nombre Acceso"
        '
        'grpTipo
        '
        Me.grpTipo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTipo.Controls.Add(Me.rdbSistema)
        Me.grpTipo.Controls.Add(Me.rdbPersonal)
        Me.grpTipo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTipo.Location = New System.Drawing.Point(0, 48)
        Me.grpTipo.Name = "grpTipo"
        Me.grpTipo.Size = New System.Drawing.Size(758, 56)
        Me.grpTipo.TabIndex = 3
        Me.grpTipo.TabStop = False
        Me.grpTipo.Text = "Tipo de Acceso Directo"
        '
        'rdbSistema
        '
        Me.rdbSistema.Checked = True
        Me.rdbSistema.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbSistema.Location = New System.Drawing.Point(304, 24)
        Me.rdbSistema.Name = "rdbSistema"
        Me.rdbSistema.Size = New System.Drawing.Size(200, 24)
        Me.rdbSistema.TabIndex = 1
        Me.rdbSistema.TabStop = True
        Me.rdbSistema.Text = "Opción del Sistema"
        '
        'rdbPersonal
        '
        Me.rdbPersonal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPersonal.Location = New System.Drawing.Point(88, 24)
        Me.rdbPersonal.Name = "rdbPersonal"
        Me.rdbPersonal.Size = New System.Drawing.Size(200, 24)
        Me.rdbPersonal.TabIndex = 0
        Me.rdbPersonal.Text = "Archivo Personal"
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnGuardar)
        Me.grpBotones.Controls.Add(Me.btnCancelar)
        Me.grpBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpBotones.Location = New System.Drawing.Point(0, 460)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Size = New System.Drawing.Size(758, 56)
        Me.grpBotones.TabIndex = 2
        Me.grpBotones.TabStop = False
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(518, 16)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(112, 32)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "    &Guardar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(638, 16)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(112, 32)
        Me.btnCancelar.TabIndex = 0
        Me.btnCancelar.Text = "      &Cancelar"
        '
        'StaBar
        '
        Me.StaBar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaBar.Location = New System.Drawing.Point(0, 528)
        Me.StaBar.Name = "StaBar"
        Me.StaBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stabarPnl1, Me.StabarPnl2})
        Me.StaBar.ShowPanels = True
        Me.StaBar.Size = New System.Drawing.Size(774, 16)
        Me.StaBar.TabIndex = 3
        '
        'stabarPnl1
        '
        Me.stabarPnl1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stabarPnl1.Text = "<ESC> Menu Anterior"
        Me.stabarPnl1.Width = 131
        '
        'StabarPnl2
        '
        Me.StabarPnl2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StabarPnl2.Width = 627
        '
        'frmConfigAccesoDirecto
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.StaBar)
        Me.Controls.Add(Me.pnlPantalla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfigAccesoDirecto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welravia"
        Me.pnlTitulo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpConfiguracion.ResumeLayout(False)
        Me.pnlOpcionSistema.ResumeLayout(False)
        Me.pnlOpcionPersonal.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.grpTipo.ResumeLayout(False)
        Me.grpBotones.ResumeLayout(False)
        CType(Me.stabarPnl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StabarPnl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
End Namespace
