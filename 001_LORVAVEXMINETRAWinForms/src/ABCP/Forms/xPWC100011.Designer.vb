Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC100011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC100011))
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.gbSistemas = New System.Windows.Forms.GroupBox()
        Me.btnSistema0 = New System.Windows.Forms.Button()
        Me.btnSistema1 = New System.Windows.Forms.Button()
        Me.btnSistema2 = New System.Windows.Forms.Button()
        Me.btnSistema3 = New System.Windows.Forms.Button()
        Me.btnSistema4 = New System.Windows.Forms.Button()
        Me.btnSistema5 = New System.Windows.Forms.Button()
        Me.btnSistema6 = New System.Windows.Forms.Button()
        Me.btnSistema7 = New System.Windows.Forms.Button()
        Me.btnSistema8 = New System.Windows.Forms.Button()
        Me.btnSistema9 = New System.Windows.Forms.Button()
        Me.btnSistema10 = New System.Windows.Forms.Button()
        Me.btnSistema11 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.InicialesTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lnkPosition = New System.Windows.Forms.LinkLabel()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.chkSendMail = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtIniJefe = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.cmbPuesto = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkLevel = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbHrFin = New System.Windows.Forms.ComboBox()
        Me.chkDia2 = New System.Windows.Forms.CheckBox()
        Me.chkDia5 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmbHrIni = New System.Windows.Forms.ComboBox()
        Me.chkDia1 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkDia0 = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbMinIni = New System.Windows.Forms.ComboBox()
        Me.chkDia3 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbMinFin = New System.Windows.Forms.ComboBox()
        Me.cmbDiaFin = New System.Windows.Forms.ComboBox()
        Me.chkDia4 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkDia6 = New System.Windows.Forms.CheckBox()
        Me.cmbDiaIni = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.UserConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OthersRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PermitionResumeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuPermitionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCentro.SuspendLayout()
        Me.gbSistemas.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.InicialesTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = My.Resources.Resources.Minetra2
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.DeleteBarButtonItem, Me.PermitionResumeBarButtonItem, Me.MenuPermitionsBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.UserConfigRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlCentro)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'pnlCentro
        '
        Me.pnlCentro.Controls.Add(Me.gbSistemas)
        Me.pnlCentro.Controls.Add(Me.GroupBox2)
        Me.pnlCentro.Controls.Add(Me.GroupBox3)
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(0, 0)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(782, 417)
        Me.pnlCentro.TabIndex = 2
        '
        'gbSistemas
        '
        Me.gbSistemas.Controls.Add(Me.btnSistema0)
        Me.gbSistemas.Controls.Add(Me.btnSistema1)
        Me.gbSistemas.Controls.Add(Me.btnSistema2)
        Me.gbSistemas.Controls.Add(Me.btnSistema3)
        Me.gbSistemas.Controls.Add(Me.btnSistema4)
        Me.gbSistemas.Controls.Add(Me.btnSistema5)
        Me.gbSistemas.Controls.Add(Me.btnSistema6)
        Me.gbSistemas.Controls.Add(Me.btnSistema7)
        Me.gbSistemas.Controls.Add(Me.btnSistema8)
        Me.gbSistemas.Controls.Add(Me.btnSistema9)
        Me.gbSistemas.Controls.Add(Me.btnSistema10)
        Me.gbSistemas.Controls.Add(Me.btnSistema11)
        Me.gbSistemas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSistemas.Location = New System.Drawing.Point(0, 139)
        Me.gbSistemas.Name = "gbSistemas"
        Me.gbSistemas.Size = New System.Drawing.Size(782, 182)
        Me.gbSistemas.TabIndex = 5
        Me.gbSistemas.TabStop = False
        '
        'btnSistema0
        '
        Me.btnSistema0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema0.Location = New System.Drawing.Point(8, 17)
        Me.btnSistema0.Name = "btnSistema0"
        Me.btnSistema0.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema0.TabIndex = 0
        Me.btnSistema0.Text = "SISTEMA"
        Me.btnSistema0.Visible = False
        '
        'btnSistema1
        '
        Me.btnSistema1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema1.Location = New System.Drawing.Point(152, 16)
        Me.btnSistema1.Name = "btnSistema1"
        Me.btnSistema1.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema1.TabIndex = 1
        Me.btnSistema1.Text = "SISTEMA"
        Me.btnSistema1.Visible = False
        '
        'btnSistema2
        '
        Me.btnSistema2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema2.Location = New System.Drawing.Point(296, 16)
        Me.btnSistema2.Name = "btnSistema2"
        Me.btnSistema2.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema2.TabIndex = 2
        Me.btnSistema2.Text = "SISTEMA"
        Me.btnSistema2.Visible = False
        '
        'btnSistema3
        '
        Me.btnSistema3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema3.Location = New System.Drawing.Point(440, 16)
        Me.btnSistema3.Name = "btnSistema3"
        Me.btnSistema3.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema3.TabIndex = 3
        Me.btnSistema3.Text = "SISTEMA"
        Me.btnSistema3.Visible = False
        '
        'btnSistema4
        '
        Me.btnSistema4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema4.Location = New System.Drawing.Point(582, 16)
        Me.btnSistema4.Name = "btnSistema4"
        Me.btnSistema4.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema4.TabIndex = 4
        Me.btnSistema4.Text = "SISTEMA"
        Me.btnSistema4.Visible = False
        '
        'btnSistema5
        '
        Me.btnSistema5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema5.Location = New System.Drawing.Point(8, 67)
        Me.btnSistema5.Name = "btnSistema5"
        Me.btnSistema5.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema5.TabIndex = 5
        Me.btnSistema5.Text = "SISTEMA"
        Me.btnSistema5.Visible = False
        '
        'btnSistema6
        '
        Me.btnSistema6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema6.Location = New System.Drawing.Point(152, 67)
        Me.btnSistema6.Name = "btnSistema6"
        Me.btnSistema6.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema6.TabIndex = 6
        Me.btnSistema6.Text = "SISTEMA"
        Me.btnSistema6.Visible = False
        '
        'btnSistema7
        '
        Me.btnSistema7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema7.Location = New System.Drawing.Point(296, 67)
        Me.btnSistema7.Name = "btnSistema7"
        Me.btnSistema7.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema7.TabIndex = 7
        Me.btnSistema7.Text = "SISTEMA"
        Me.btnSistema7.Visible = False
        '
        'btnSistema8
        '
        Me.btnSistema8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema8.Location = New System.Drawing.Point(440, 67)
        Me.btnSistema8.Name = "btnSistema8"
        Me.btnSistema8.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema8.TabIndex = 8
        Me.btnSistema8.Text = "SISTEMA"
        Me.btnSistema8.Visible = False
        '
        'btnSistema9
        '
        Me.btnSistema9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema9.Location = New System.Drawing.Point(582, 66)
        Me.btnSistema9.Name = "btnSistema9"
        Me.btnSistema9.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema9.TabIndex = 9
        Me.btnSistema9.Text = "SISTEMA"
        Me.btnSistema9.Visible = False
        '
        'btnSistema10
        '
        Me.btnSistema10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema10.Location = New System.Drawing.Point(8, 121)
        Me.btnSistema10.Name = "btnSistema10"
        Me.btnSistema10.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema10.TabIndex = 10
        Me.btnSistema10.Text = "SISTEMA"
        Me.btnSistema10.Visible = False
        '
        'btnSistema11
        '
        Me.btnSistema11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSistema11.Location = New System.Drawing.Point(152, 121)
        Me.btnSistema11.Name = "btnSistema11"
        Me.btnSistema11.Size = New System.Drawing.Size(136, 48)
        Me.btnSistema11.TabIndex = 11
        Me.btnSistema11.Text = "SISTEMA"
        Me.btnSistema11.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.InicialesTextEdit)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.lnkPosition)
        Me.GroupBox2.Controls.Add(Me.cmbGroup)
        Me.GroupBox2.Controls.Add(Me.chkSendMail)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.txtIniJefe)
        Me.GroupBox2.Controls.Add(Me.txtCodigo)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtMail)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtLogin)
        Me.GroupBox2.Controls.Add(Me.cmbPuesto)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(782, 139)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        '
        'InicialesTextEdit
        '
        Me.InicialesTextEdit.Location = New System.Drawing.Point(81, 20)
        Me.InicialesTextEdit.MenuManager = Me.RibbonControl
        Me.InicialesTextEdit.Name = "InicialesTextEdit"
        Me.InicialesTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.InicialesTextEdit.Properties.MaxLength = 4
        Me.InicialesTextEdit.Size = New System.Drawing.Size(53, 20)
        Me.InicialesTextEdit.TabIndex = 0
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(344, 117)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Grupo:"
        '
        'lnkPosition
        '
        Me.lnkPosition.AutoSize = True
        Me.lnkPosition.Location = New System.Drawing.Point(344, 68)
        Me.lnkPosition.Name = "lnkPosition"
        Me.lnkPosition.Size = New System.Drawing.Size(44, 13)
        Me.lnkPosition.TabIndex = 7
        Me.lnkPosition.TabStop = True
        Me.lnkPosition.Text = "Puesto:"
        '
        'cmbGroup
        '
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.Location = New System.Drawing.Point(424, 114)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(156, 21)
        Me.cmbGroup.TabIndex = 11
        '
        'chkSendMail
        '
        Me.chkSendMail.Location = New System.Drawing.Point(82, 90)
        Me.chkSendMail.Name = "chkSendMail"
        Me.chkSendMail.Size = New System.Drawing.Size(258, 18)
        Me.chkSendMail.TabIndex = 3
        Me.chkSendMail.Text = "Reenviar todos los mensajes por E-mail"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(344, 93)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Jefe:"
        '
        'txtIniJefe
        '
        Me.txtIniJefe.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIniJefe.Location = New System.Drawing.Point(424, 91)
        Me.txtIniJefe.MaxLength = 4
        Me.txtIniJefe.Name = "txtIniJefe"
        Me.txtIniJefe.Size = New System.Drawing.Size(88, 21)
        Me.txtIniJefe.TabIndex = 9
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(81, 108)
        Me.txtCodigo.MaxLength = 20
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(256, 21)
        Me.txtCodigo.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Código :"
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(81, 68)
        Me.txtMail.MaxLength = 100
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(256, 21)
        Me.txtMail.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(11, 69)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Correo :"
        '
        'txtLogin
        '
        Me.txtLogin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLogin.Location = New System.Drawing.Point(424, 20)
        Me.txtLogin.MaxLength = 10
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(88, 21)
        Me.txtLogin.TabIndex = 5
        '
        'cmbPuesto
        '
        Me.cmbPuesto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPuesto.Location = New System.Drawing.Point(424, 66)
        Me.cmbPuesto.Name = "cmbPuesto"
        Me.cmbPuesto.Size = New System.Drawing.Size(156, 21)
        Me.cmbPuesto.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(344, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuario :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(11, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Iniciales :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(344, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Contraseña:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(11, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre :"
        '
        'txtPassword
        '
        Me.txtPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPassword.Location = New System.Drawing.Point(424, 43)
        Me.txtPassword.MaxLength = 10
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(88, 21)
        Me.txtPassword.TabIndex = 6
        '
        'txtNombre
        '
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Location = New System.Drawing.Point(81, 44)
        Me.txtNombre.MaxLength = 50
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(256, 21)
        Me.txtNombre.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkLevel)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.cmbHrFin)
        Me.GroupBox3.Controls.Add(Me.chkDia2)
        Me.GroupBox3.Controls.Add(Me.chkDia5)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.cmbHrIni)
        Me.GroupBox3.Controls.Add(Me.chkDia1)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.chkDia0)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cmbMinIni)
        Me.GroupBox3.Controls.Add(Me.chkDia3)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.cmbMinFin)
        Me.GroupBox3.Controls.Add(Me.cmbDiaFin)
        Me.GroupBox3.Controls.Add(Me.chkDia4)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.chkDia6)
        Me.GroupBox3.Controls.Add(Me.cmbDiaIni)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 321)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(782, 96)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'chkLevel
        '
        Me.chkLevel.Location = New System.Drawing.Point(16, 22)
        Me.chkLevel.Name = "chkLevel"
        Me.chkLevel.Size = New System.Drawing.Size(206, 24)
        Me.chkLevel.TabIndex = 28
        Me.chkLevel.Text = "Marcar como Administrador"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(512, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = ":"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(384, 56)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(11, 13)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = ":"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(336, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Lu"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(280, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Horas :"
        '
        'cmbHrFin
        '
        Me.cmbHrFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHrFin.Location = New System.Drawing.Point(464, 56)
        Me.cmbHrFin.Name = "cmbHrFin"
        Me.cmbHrFin.Size = New System.Drawing.Size(48, 21)
        Me.cmbHrFin.TabIndex = 24
        '
        'chkDia2
        '
        Me.chkDia2.Checked = True
        Me.chkDia2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia2.Location = New System.Drawing.Point(400, 32)
        Me.chkDia2.Name = "chkDia2"
        Me.chkDia2.Size = New System.Drawing.Size(16, 16)
        Me.chkDia2.TabIndex = 17
        '
        'chkDia5
        '
        Me.chkDia5.Checked = True
        Me.chkDia5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia5.Location = New System.Drawing.Point(491, 31)
        Me.chkDia5.Name = "chkDia5"
        Me.chkDia5.Size = New System.Drawing.Size(16, 16)
        Me.chkDia5.TabIndex = 20
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(520, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Dom"
        '
        'cmbHrIni
        '
        Me.cmbHrIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHrIni.Location = New System.Drawing.Point(336, 56)
        Me.cmbHrIni.Name = "cmbHrIni"
        Me.cmbHrIni.Size = New System.Drawing.Size(48, 21)
        Me.cmbHrIni.TabIndex = 22
        '
        'chkDia1
        '
        Me.chkDia1.Checked = True
        Me.chkDia1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia1.Location = New System.Drawing.Point(368, 32)
        Me.chkDia1.Name = "chkDia1"
        Me.chkDia1.Size = New System.Drawing.Size(16, 16)
        Me.chkDia1.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(400, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Mi"
        '
        'chkDia0
        '
        Me.chkDia0.Checked = True
        Me.chkDia0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia0.Location = New System.Drawing.Point(336, 32)
        Me.chkDia0.Name = "chkDia0"
        Me.chkDia0.Size = New System.Drawing.Size(16, 16)
        Me.chkDia0.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Activo del :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(152, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "al"
        '
        'cmbMinIni
        '
        Me.cmbMinIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinIni.Location = New System.Drawing.Point(396, 56)
        Me.cmbMinIni.Name = "cmbMinIni"
        Me.cmbMinIni.Size = New System.Drawing.Size(48, 21)
        Me.cmbMinIni.TabIndex = 23
        '
        'chkDia3
        '
        Me.chkDia3.Checked = True
        Me.chkDia3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia3.Location = New System.Drawing.Point(432, 32)
        Me.chkDia3.Name = "chkDia3"
        Me.chkDia3.Size = New System.Drawing.Size(16, 16)
        Me.chkDia3.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(432, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Ju"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(448, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "a"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(464, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Vi"
        '
        'cmbMinFin
        '
        Me.cmbMinFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinFin.Location = New System.Drawing.Point(524, 56)
        Me.cmbMinFin.Name = "cmbMinFin"
        Me.cmbMinFin.Size = New System.Drawing.Size(48, 21)
        Me.cmbMinFin.TabIndex = 25
        '
        'cmbDiaFin
        '
        Me.cmbDiaFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiaFin.Location = New System.Drawing.Point(176, 56)
        Me.cmbDiaFin.Name = "cmbDiaFin"
        Me.cmbDiaFin.Size = New System.Drawing.Size(48, 21)
        Me.cmbDiaFin.TabIndex = 14
        '
        'chkDia4
        '
        Me.chkDia4.Checked = True
        Me.chkDia4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia4.Location = New System.Drawing.Point(464, 31)
        Me.chkDia4.Name = "chkDia4"
        Me.chkDia4.Size = New System.Drawing.Size(16, 16)
        Me.chkDia4.TabIndex = 19
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(488, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Sab"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(280, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Dias :"
        '
        'chkDia6
        '
        Me.chkDia6.Checked = True
        Me.chkDia6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDia6.Location = New System.Drawing.Point(520, 31)
        Me.chkDia6.Name = "chkDia6"
        Me.chkDia6.Size = New System.Drawing.Size(16, 16)
        Me.chkDia6.TabIndex = 21
        '
        'cmbDiaIni
        '
        Me.cmbDiaIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiaIni.Location = New System.Drawing.Point(96, 56)
        Me.cmbDiaIni.Name = "cmbDiaIni"
        Me.cmbDiaIni.Size = New System.Drawing.Size(48, 21)
        Me.cmbDiaIni.TabIndex = 13
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(368, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Ma"
        '
        'UserConfigRibbonPage
        '
        Me.UserConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.OthersRibbonPageGroup})
        Me.UserConfigRibbonPage.Name = "UserConfigRibbonPage"
        Me.UserConfigRibbonPage.Text = "Configuracion Usuarios"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guarda la configuración del usuario especificado"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 8
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guarda la configuración del usuario especificada en este formulario."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Description = "Borrar la configuración del usuario especificado"
        Me.DeleteBarButtonItem.Enabled = False
        Me.DeleteBarButtonItem.Id = 9
        Me.DeleteBarButtonItem.LargeImageIndex = 0
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem3.Text = "Borrar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Borra la configuración del usuario actual."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip2
        Me.DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'OthersRibbonPageGroup
        '
        Me.OthersRibbonPageGroup.ItemLinks.Add(Me.PermitionResumeBarButtonItem)
        Me.OthersRibbonPageGroup.ItemLinks.Add(Me.MenuPermitionsBarButtonItem)
        Me.OthersRibbonPageGroup.Name = "OthersRibbonPageGroup"
        Me.OthersRibbonPageGroup.Text = "Otros"
        '
        'PermitionResumeBarButtonItem
        '
        Me.PermitionResumeBarButtonItem.Caption = "Resumen Permisos"
        Me.PermitionResumeBarButtonItem.Description = "Resumen de los permisos con los que cuenta este usuario incluyendo sus permisos d" & _
    "e grupo y de puesto."
        Me.PermitionResumeBarButtonItem.Id = 10
        Me.PermitionResumeBarButtonItem.LargeImageIndex = 6
        Me.PermitionResumeBarButtonItem.Name = "PermitionResumeBarButtonItem"
        ToolTipTitleItem5.Text = "Resumen"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Resumen de los permisos con los que cuenta este usuario incluyendo los permisos q" & _
    "ue tiene en el grupo y puesto al que pertenece."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.PermitionResumeBarButtonItem.SuperTip = SuperToolTip3
        '
        'MenuPermitionsBarButtonItem
        '
        Me.MenuPermitionsBarButtonItem.Caption = "Permisos de Menu"
        Me.MenuPermitionsBarButtonItem.Description = "Indica los permisos que contiene en el menu"
        Me.MenuPermitionsBarButtonItem.Id = 11
        Me.MenuPermitionsBarButtonItem.LargeImageIndex = 7
        Me.MenuPermitionsBarButtonItem.Name = "MenuPermitionsBarButtonItem"
        ToolTipTitleItem7.Text = "Permisos de Menu"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica los permisos de menú que tiene el usuario actualmente seleccionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.MenuPermitionsBarButtonItem.SuperTip = SuperToolTip4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "User 7 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Folder Share 2.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Privacy .png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Security 1.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Security 2.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Contact.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Menu.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Save.png")
        '
        'xPWC100011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC100011"
        Me.Text = "CONFIGURACIÓN DE USUARIOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCentro.ResumeLayout(False)
        Me.gbSistemas.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.InicialesTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCentro As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPosition As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents chkSendMail As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtIniJefe As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents cmbPuesto As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents gbSistemas As System.Windows.Forms.GroupBox
    Friend WithEvents btnSistema0 As System.Windows.Forms.Button
    Friend WithEvents btnSistema1 As System.Windows.Forms.Button
    Friend WithEvents btnSistema2 As System.Windows.Forms.Button
    Friend WithEvents btnSistema3 As System.Windows.Forms.Button
    Friend WithEvents btnSistema4 As System.Windows.Forms.Button
    Friend WithEvents btnSistema5 As System.Windows.Forms.Button
    Friend WithEvents btnSistema6 As System.Windows.Forms.Button
    Friend WithEvents btnSistema7 As System.Windows.Forms.Button
    Friend WithEvents btnSistema8 As System.Windows.Forms.Button
    Friend WithEvents btnSistema9 As System.Windows.Forms.Button
    Friend WithEvents btnSistema10 As System.Windows.Forms.Button
    Friend WithEvents btnSistema11 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLevel As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbHrFin As System.Windows.Forms.ComboBox
    Friend WithEvents chkDia2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDia5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbHrIni As System.Windows.Forms.ComboBox
    Friend WithEvents chkDia1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkDia0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbMinIni As System.Windows.Forms.ComboBox
    Friend WithEvents chkDia3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbMinFin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDiaFin As System.Windows.Forms.ComboBox
    Friend WithEvents chkDia4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkDia6 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDiaIni As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents UserConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PermitionResumeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OthersRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MenuPermitionsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InicialesTextEdit As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
