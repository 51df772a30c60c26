Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC170011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC170011))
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
    Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
    Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
    Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
    Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
    Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
    Me.GroupConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
    Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
    Me.DeleteGroupBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
    Me.OtherRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
    Me.MenuPermitionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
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
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtClave = New System.Windows.Forms.TextBox()
    Me.txtDescripcion = New System.Windows.Forms.TextBox()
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
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ClientPanel.SuspendLayout()
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlCentro.SuspendLayout()
    Me.gbSistemas.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.SuspendLayout()
    '
    'RibbonControl
    '
    Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
    Me.RibbonControl.ExpandCollapseItem.Id = 0
    Me.RibbonControl.LargeImages = Me.LargeImageCollection
    Me.RibbonControl.MaxItemId = 12
    Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GroupConfigRibbonPage})
    Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
    '
    'ClientPanel
    '
    Me.ClientPanel.Controls.Add(Me.pnlCentro)
    Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
    Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
    '
    'GeneralSmallImageCollection
    '
    Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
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
    Me.LargeImageCollection.Images.SetKeyName(8, "Group 2 Delete.png")
    Me.LargeImageCollection.Images.SetKeyName(9, "Group.png")
    Me.LargeImageCollection.Images.SetKeyName(10, "User 5 Delete.png")
    Me.LargeImageCollection.Images.SetKeyName(11, "Save.png")
    '
    'GroupConfigRibbonPage
    '
    Me.GroupConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.OtherRibbonPageGroup})
    Me.GroupConfigRibbonPage.Name = "GroupConfigRibbonPage"
    Me.GroupConfigRibbonPage.Text = "Configuracion Grupo"
    '
    'ABCRibbonPageGroup
    '
    Me.ABCRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
    Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteGroupBarButtonItem)
    Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
    Me.ABCRibbonPageGroup.Text = "ABC"
    '
    'SaveBarButtonItem
    '
    Me.SaveBarButtonItem.Caption = "Guardar"
    Me.SaveBarButtonItem.Description = "Guardar la configuración del grupo especificada"
    Me.SaveBarButtonItem.Id = 8
    Me.SaveBarButtonItem.LargeImageIndex = 11
    Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
    ToolTipTitleItem1.Text = "Guardar"
    ToolTipItem1.LeftIndent = 6
    ToolTipItem1.Text = "Guardar la configuración del grupo especificada"
    ToolTipTitleItem2.LeftIndent = 6
    ToolTipTitleItem2.Text = "RalleNia"
    SuperToolTip1.Items.Add(ToolTipTitleItem1)
    SuperToolTip1.Items.Add(ToolTipItem1)
    SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
    SuperToolTip1.Items.Add(ToolTipTitleItem2)
    Me.SaveBarButtonItem.SuperTip = SuperToolTip1
    '
    'DeleteGroupBarButtonItem
    '
    Me.DeleteGroupBarButtonItem.Caption = "Borrar"
    Me.DeleteGroupBarButtonItem.Description = "Borra la configuración del grupo que está editando actualmente."
    Me.DeleteGroupBarButtonItem.Enabled = False
    Me.DeleteGroupBarButtonItem.Id = 9
    Me.DeleteGroupBarButtonItem.LargeImageIndex = 10
    Me.DeleteGroupBarButtonItem.Name = "DeleteGroupBarButtonItem"
    ToolTipTitleItem3.Text = "Borrar"
    ToolTipItem2.LeftIndent = 6
    ToolTipItem2.Text = "Borra la configuración del grupo que está editando actualmente."
    ToolTipTitleItem4.LeftIndent = 6
    ToolTipTitleItem4.Text = "RalleNia"
    SuperToolTip2.Items.Add(ToolTipTitleItem3)
    SuperToolTip2.Items.Add(ToolTipItem2)
    SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
    SuperToolTip2.Items.Add(ToolTipTitleItem4)
    Me.DeleteGroupBarButtonItem.SuperTip = SuperToolTip2
    Me.DeleteGroupBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
    '
    'OtherRibbonPageGroup
    '
    Me.OtherRibbonPageGroup.ItemLinks.Add(Me.MenuPermitionsBarButtonItem)
    Me.OtherRibbonPageGroup.Name = "OtherRibbonPageGroup"
    Me.OtherRibbonPageGroup.Text = "Otros"
    '
    'MenuPermitionsBarButtonItem
    '
    Me.MenuPermitionsBarButtonItem.Caption = "Permisos de Menu"
    Me.MenuPermitionsBarButtonItem.Description = "Permisos de menu configurados para este grupo"
    Me.MenuPermitionsBarButtonItem.Id = 11
    Me.MenuPermitionsBarButtonItem.LargeImageIndex = 7
    Me.MenuPermitionsBarButtonItem.Name = "MenuPermitionsBarButtonItem"
    ToolTipTitleItem7.Text = "Permisos de Menu"
    ToolTipItem4.LeftIndent = 6
    ToolTipItem4.Text = "Permisos de menu configurados para este grupo"
    ToolTipTitleItem8.LeftIndent = 6
    ToolTipTitleItem8.Text = "RalleNia"
    SuperToolTip4.Items.Add(ToolTipTitleItem7)
    SuperToolTip4.Items.Add(ToolTipItem4)
    SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
    SuperToolTip4.Items.Add(ToolTipTitleItem8)
    Me.MenuPermitionsBarButtonItem.SuperTip = SuperToolTip4
    '
    'pnlCentro
    '
    Me.pnlCentro.Controls.Add(Me.gbSistemas)
    Me.pnlCentro.Controls.Add(Me.GroupBox2)
    Me.pnlCentro.Controls.Add(Me.GroupBox3)
    Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlCentro.Location = New System.Drawing.Point(0, 0)
    Me.pnlCentro.Name = "pnlCentro"
    Me.pnlCentro.Size = New System.Drawing.Size(782, 404)
    Me.pnlCentro.TabIndex = 1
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
    Me.gbSistemas.Location = New System.Drawing.Point(0, 85)
    Me.gbSistemas.Name = "gbSistemas"
    Me.gbSistemas.Size = New System.Drawing.Size(782, 223)
    Me.gbSistemas.TabIndex = 4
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
    Me.btnSistema4.Location = New System.Drawing.Point(8, 72)
    Me.btnSistema4.Name = "btnSistema4"
    Me.btnSistema4.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema4.TabIndex = 4
    Me.btnSistema4.Text = "SISTEMA"
    Me.btnSistema4.Visible = False
    '
    'btnSistema5
    '
    Me.btnSistema5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema5.Location = New System.Drawing.Point(152, 72)
    Me.btnSistema5.Name = "btnSistema5"
    Me.btnSistema5.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema5.TabIndex = 5
    Me.btnSistema5.Text = "SISTEMA"
    Me.btnSistema5.Visible = False
    '
    'btnSistema6
    '
    Me.btnSistema6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema6.Location = New System.Drawing.Point(296, 72)
    Me.btnSistema6.Name = "btnSistema6"
    Me.btnSistema6.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema6.TabIndex = 6
    Me.btnSistema6.Text = "SISTEMA"
    Me.btnSistema6.Visible = False
    '
    'btnSistema7
    '
    Me.btnSistema7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema7.Location = New System.Drawing.Point(440, 72)
    Me.btnSistema7.Name = "btnSistema7"
    Me.btnSistema7.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema7.TabIndex = 7
    Me.btnSistema7.Text = "SISTEMA"
    Me.btnSistema7.Visible = False
    '
    'btnSistema8
    '
    Me.btnSistema8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema8.Location = New System.Drawing.Point(8, 128)
    Me.btnSistema8.Name = "btnSistema8"
    Me.btnSistema8.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema8.TabIndex = 8
    Me.btnSistema8.Text = "SISTEMA"
    Me.btnSistema8.Visible = False
    '
    'btnSistema9
    '
    Me.btnSistema9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema9.Location = New System.Drawing.Point(152, 128)
    Me.btnSistema9.Name = "btnSistema9"
    Me.btnSistema9.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema9.TabIndex = 9
    Me.btnSistema9.Text = "SISTEMA"
    Me.btnSistema9.Visible = False
    '
    'btnSistema10
    '
    Me.btnSistema10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema10.Location = New System.Drawing.Point(296, 128)
    Me.btnSistema10.Name = "btnSistema10"
    Me.btnSistema10.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema10.TabIndex = 10
    Me.btnSistema10.Text = "SISTEMA"
    Me.btnSistema10.Visible = False
    '
    'btnSistema11
    '
    Me.btnSistema11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnSistema11.Location = New System.Drawing.Point(440, 128)
    Me.btnSistema11.Name = "btnSistema11"
    Me.btnSistema11.Size = New System.Drawing.Size(136, 48)
    Me.btnSistema11.TabIndex = 11
    Me.btnSistema11.Text = "SISTEMA"
    Me.btnSistema11.Visible = False
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label3)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.txtClave)
    Me.GroupBox2.Controls.Add(Me.txtDescripcion)
    Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
    Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(782, 85)
    Me.GroupBox2.TabIndex = 1
    Me.GroupBox2.TabStop = False
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(16, 24)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(94, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Clave del grupo :"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(16, 51)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(68, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Descripción :"
    '
    'txtClave
    '
    Me.txtClave.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtClave.Location = New System.Drawing.Point(136, 24)
    Me.txtClave.MaxLength = 4
    Me.txtClave.Name = "txtClave"
    Me.txtClave.Size = New System.Drawing.Size(48, 21)
    Me.txtClave.TabIndex = 1
    '
    'txtDescripcion
    '
    Me.txtDescripcion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtDescripcion.Location = New System.Drawing.Point(136, 51)
    Me.txtDescripcion.MaxLength = 50
    Me.txtDescripcion.Name = "txtDescripcion"
    Me.txtDescripcion.Size = New System.Drawing.Size(304, 21)
    Me.txtDescripcion.TabIndex = 2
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
    Me.GroupBox3.Location = New System.Drawing.Point(0, 308)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(782, 96)
    Me.GroupBox3.TabIndex = 9
    Me.GroupBox3.TabStop = False
    '
    'chkLevel
    '
    Me.chkLevel.Location = New System.Drawing.Point(16, 26)
    Me.chkLevel.Name = "chkLevel"
    Me.chkLevel.Size = New System.Drawing.Size(206, 24)
    Me.chkLevel.TabIndex = 0
    Me.chkLevel.Text = "Marcar como Administrador"
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Location = New System.Drawing.Point(512, 59)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(11, 13)
    Me.Label20.TabIndex = 15
    Me.Label20.Text = ":"
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Location = New System.Drawing.Point(384, 59)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(11, 13)
    Me.Label19.TabIndex = 13
    Me.Label19.Text = ":"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(334, 16)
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
    Me.cmbHrFin.TabIndex = 12
    '
    'chkDia2
    '
    Me.chkDia2.Checked = True
    Me.chkDia2.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDia2.Location = New System.Drawing.Point(400, 32)
    Me.chkDia2.Name = "chkDia2"
    Me.chkDia2.Size = New System.Drawing.Size(16, 16)
    Me.chkDia2.TabIndex = 5
    '
    'chkDia5
    '
    Me.chkDia5.Checked = True
    Me.chkDia5.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDia5.Location = New System.Drawing.Point(496, 32)
    Me.chkDia5.Name = "chkDia5"
    Me.chkDia5.Size = New System.Drawing.Size(16, 16)
    Me.chkDia5.TabIndex = 8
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
    Me.cmbHrIni.TabIndex = 10
    '
    'chkDia1
    '
    Me.chkDia1.Checked = True
    Me.chkDia1.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDia1.Location = New System.Drawing.Point(368, 32)
    Me.chkDia1.Name = "chkDia1"
    Me.chkDia1.Size = New System.Drawing.Size(16, 16)
    Me.chkDia1.TabIndex = 4
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(399, 16)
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
    Me.chkDia0.TabIndex = 3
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
    Me.cmbMinIni.Location = New System.Drawing.Point(392, 56)
    Me.cmbMinIni.Name = "cmbMinIni"
    Me.cmbMinIni.Size = New System.Drawing.Size(48, 21)
    Me.cmbMinIni.TabIndex = 11
    '
    'chkDia3
    '
    Me.chkDia3.Checked = True
    Me.chkDia3.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDia3.Location = New System.Drawing.Point(432, 32)
    Me.chkDia3.Name = "chkDia3"
    Me.chkDia3.Size = New System.Drawing.Size(16, 16)
    Me.chkDia3.TabIndex = 6
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Location = New System.Drawing.Point(431, 16)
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
    Me.cmbMinFin.Location = New System.Drawing.Point(520, 56)
    Me.cmbMinFin.Name = "cmbMinFin"
    Me.cmbMinFin.Size = New System.Drawing.Size(48, 21)
    Me.cmbMinFin.TabIndex = 13
    '
    'cmbDiaFin
    '
    Me.cmbDiaFin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbDiaFin.Location = New System.Drawing.Point(176, 56)
    Me.cmbDiaFin.Name = "cmbDiaFin"
    Me.cmbDiaFin.Size = New System.Drawing.Size(48, 21)
    Me.cmbDiaFin.TabIndex = 2
    '
    'chkDia4
    '
    Me.chkDia4.Checked = True
    Me.chkDia4.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDia4.Location = New System.Drawing.Point(464, 32)
    Me.chkDia4.Name = "chkDia4"
    Me.chkDia4.Size = New System.Drawing.Size(16, 16)
    Me.chkDia4.TabIndex = 7
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Location = New System.Drawing.Point(491, 16)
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
    Me.chkDia6.Location = New System.Drawing.Point(528, 32)
    Me.chkDia6.Name = "chkDia6"
    Me.chkDia6.Size = New System.Drawing.Size(16, 16)
    Me.chkDia6.TabIndex = 9
    '
    'cmbDiaIni
    '
    Me.cmbDiaIni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbDiaIni.Location = New System.Drawing.Point(96, 56)
    Me.cmbDiaIni.Name = "cmbDiaIni"
    Me.cmbDiaIni.Size = New System.Drawing.Size(48, 21)
    Me.cmbDiaIni.TabIndex = 1
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(365, 16)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(21, 13)
    Me.Label12.TabIndex = 16
    Me.Label12.Text = "Ma"
    '
    'xPWC170011
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(782, 579)
    Me.Name = "xPWC170011"
    Me.Text = "CONFIGURACIÓN DE GRUPOS"
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ClientPanel.ResumeLayout(False)
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlCentro.ResumeLayout(False)
    Me.gbSistemas.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
  Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents GroupConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
  Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents DeleteGroupBarButtonItem As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents MenuPermitionsBarButtonItem As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents OtherRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents pnlCentro As System.Windows.Forms.Panel
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtClave As System.Windows.Forms.TextBox
  Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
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

End Class
End Namespace
