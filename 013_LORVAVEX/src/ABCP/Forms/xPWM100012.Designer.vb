Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWM100012
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWM100012))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Me.ConfigurationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralConfigRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.UserConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PositionConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SystemConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PermissionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuPermissionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.MenuByUserBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuByPositionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuByGroupBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.UserBookSincronizationBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ConfigurationMenuBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.GeneralConfigBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.MenuPermitionsBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.ProcessesBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.UserConfigBarButtonItem, Me.SystemConfigBarButtonItem, Me.PermissionsBarButtonItem, Me.PositionConfigBarButtonItem, Me.GroupConfigBarButtonItem, Me.MenuByUserBarButtonItem, Me.MenuByPositionBarButtonItem, Me.MenuByGroupBarButtonItem, Me.UserBookSincronizationBarButtonItem, Me.ConfigurationMenuBarSubItem, Me.GeneralConfigBarSubItem, Me.MenuPermitionsBarSubItem, Me.ProcessesBarSubItem, Me.ExitBarButtonItem})
        Me.RibbonControl.MaxItemId = 62
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ConfigurationRibbonPage, Me.ProcessesRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(677, 147)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'MainDefaultLookAndFeel
        '
        Me.MainDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "Documents New_32x32.png")
        Me.LargeImage.Images.SetKeyName(1, "Documents Timestamp_32x32.png")
        Me.LargeImage.Images.SetKeyName(2, "Documents Check Out_32x32.png")
        Me.LargeImage.Images.SetKeyName(3, "Documents Check_32x32.png")
        Me.LargeImage.Images.SetKeyName(4, "Documents Delete_32x32.png")
        Me.LargeImage.Images.SetKeyName(5, "Perspective Save Configuration_32x32.png")
        Me.LargeImage.Images.SetKeyName(6, "Group_32x32.png")
        Me.LargeImage.Images.SetKeyName(7, "Shipping 2.png")
        Me.LargeImage.Images.SetKeyName(8, "Software.png")
        Me.LargeImage.Images.SetKeyName(9, "Bank 2 Add_32x32.png")
        Me.LargeImage.Images.SetKeyName(10, "Building_32x32.png")
        Me.LargeImage.Images.SetKeyName(11, "Graphic-Design_32x32.png")
        Me.LargeImage.Images.SetKeyName(12, "Industrial_32x32.png")
        Me.LargeImage.Images.SetKeyName(13, "Industrial-2_32x32.png")
        Me.LargeImage.Images.SetKeyName(14, "Mathematics_32x32.png")
        Me.LargeImage.Images.SetKeyName(15, "Printing-and-Publishing_32x32.png")
        Me.LargeImage.Images.SetKeyName(16, "Security_32x32.png")
        Me.LargeImage.Images.SetKeyName(17, "Mail List.png")
        Me.LargeImage.Images.SetKeyName(18, "Logout.png")
        Me.LargeImage.Images.SetKeyName(19, "Check Book.png")
        Me.LargeImage.Images.SetKeyName(20, "confg_32.png")
        Me.LargeImage.Images.SetKeyName(21, "Approve.png")
        Me.LargeImage.Images.SetKeyName(22, "File Documents Stop.png")
        Me.LargeImage.Images.SetKeyName(23, "Group 5.png")
        Me.LargeImage.Images.SetKeyName(24, "Group List.png")
        Me.LargeImage.Images.SetKeyName(25, "Group Security.png")
        Me.LargeImage.Images.SetKeyName(26, "Symbol Stop 2.png")
        Me.LargeImage.Images.SetKeyName(27, "User 4 Edit 2.png")
        Me.LargeImage.Images.SetKeyName(28, "User 4 Security.png")
        Me.LargeImage.Images.SetKeyName(29, "User 4 Stop.png")
        Me.LargeImage.Images.SetKeyName(30, "User 4.png")
        Me.LargeImage.Images.SetKeyName(31, "Firewall 2l Configuration.png")
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject("SmallImageStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, "User 3_12x12.png")
        Me.SmallImageStatus.Images.SetKeyName(1, "Software.png")
        Me.SmallImageStatus.Images.SetKeyName(2, "Window.png")
        Me.SmallImageStatus.Images.SetKeyName(3, "Symbol New.png")
        Me.SmallImageStatus.Images.SetKeyName(4, "Symbol Information 2.png")
        Me.SmallImageStatus.Images.SetKeyName(5, "Email Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(6, "Flag.png")
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(630, 147)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 212)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.ConfigurationMenuBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ProcessesBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ExitBarButtonItem)
        '
        'ConfigurationRibbonPage
        '
        Me.ConfigurationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralConfigRibbonPageGroup, Me.MenuPermissionsRibbonPageGroup})
        Me.ConfigurationRibbonPage.ImageOptions.ImageIndex = 0
        Me.ConfigurationRibbonPage.Name = "ConfigurationRibbonPage"
        Me.ConfigurationRibbonPage.Text = "A. Configuracion"
        '
        'GeneralConfigRibbonPageGroup
        '
        Me.GeneralConfigRibbonPageGroup.ImageOptions.ImageIndex = 0
        Me.GeneralConfigRibbonPageGroup.ItemLinks.Add(Me.UserConfigBarButtonItem)
        Me.GeneralConfigRibbonPageGroup.ItemLinks.Add(Me.PositionConfigBarButtonItem)
        Me.GeneralConfigRibbonPageGroup.ItemLinks.Add(Me.GroupConfigBarButtonItem)
        Me.GeneralConfigRibbonPageGroup.ItemLinks.Add(Me.SystemConfigBarButtonItem)
        Me.GeneralConfigRibbonPageGroup.ItemLinks.Add(Me.PermissionsBarButtonItem)
        Me.GeneralConfigRibbonPageGroup.Name = "GeneralConfigRibbonPageGroup"
        Me.GeneralConfigRibbonPageGroup.Text = "A. Configuracion General"
        '
        'UserConfigBarButtonItem
        '
        Me.UserConfigBarButtonItem.Caption = "A. Usuarios"
        Me.UserConfigBarButtonItem.Id = 48
        Me.UserConfigBarButtonItem.ImageOptions.ImageIndex = 0
        Me.UserConfigBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.UserConfigBarButtonItem.Name = "UserConfigBarButtonItem"
        ToolTipTitleItem1.Text = "Configuracion de usuarios"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Mediante esta opcion puede crear/modificar un usuario dado de alta en el sistema" & _
    " de econtraseñas."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Northbay Systems"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.UserConfigBarButtonItem.SuperTip = SuperToolTip1
        '
        'PositionConfigBarButtonItem
        '
        Me.PositionConfigBarButtonItem.Caption = "&D. Puestos"
        Me.PositionConfigBarButtonItem.Id = 51
        Me.PositionConfigBarButtonItem.ImageOptions.ImageIndex = 0
        Me.PositionConfigBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.PositionConfigBarButtonItem.Name = "PositionConfigBarButtonItem"
        ToolTipTitleItem3.Text = "Configuracion de Puestos"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Mediante esta opcion podra configurar los diferentes puestos que pueden ser rela" & _
    "cionados a los usuarios."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Northbay Systems"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.PositionConfigBarButtonItem.SuperTip = SuperToolTip2
        '
        'GroupConfigBarButtonItem
        '
        Me.GroupConfigBarButtonItem.Caption = "&E. Grupos"
        Me.GroupConfigBarButtonItem.Id = 52
        Me.GroupConfigBarButtonItem.ImageOptions.ImageIndex = 1
        Me.GroupConfigBarButtonItem.ImageOptions.LargeImageIndex = 23
        Me.GroupConfigBarButtonItem.Name = "GroupConfigBarButtonItem"
        ToolTipTitleItem5.Text = "Configuracion de Grupos"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Mediante esta opcion podra dar de alta los diferentes grupos que se pueden relac" & _
    "ionar con los usuarios."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Northbay Systems"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.GroupConfigBarButtonItem.SuperTip = SuperToolTip3
        '
        'SystemConfigBarButtonItem
        '
        Me.SystemConfigBarButtonItem.Caption = "B. Sistemas"
        Me.SystemConfigBarButtonItem.Id = 49
        Me.SystemConfigBarButtonItem.ImageOptions.ImageIndex = 1
        Me.SystemConfigBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.SystemConfigBarButtonItem.Name = "SystemConfigBarButtonItem"
        ToolTipTitleItem7.Text = "Configuracion de sistemas"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mediante esta opcion podra dar de alta o modificar el catalogo de sistemas que u" & _
    "san este modulo de control de accesos y privilegios."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Northbay Systems"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.SystemConfigBarButtonItem.SuperTip = SuperToolTip4
        '
        'PermissionsBarButtonItem
        '
        Me.PermissionsBarButtonItem.Caption = "&C. Permisos"
        Me.PermissionsBarButtonItem.Id = 50
        Me.PermissionsBarButtonItem.ImageOptions.ImageIndex = 0
        Me.PermissionsBarButtonItem.ImageOptions.LargeImageIndex = 22
        Me.PermissionsBarButtonItem.Name = "PermissionsBarButtonItem"
        ToolTipTitleItem9.Text = "Configuracion de Permisos"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Mediante esta opcion podra dar de alta los permisos que tendra cada uno de los s" & _
    "istemas configurados."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Northbay Systems"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.PermissionsBarButtonItem.SuperTip = SuperToolTip5
        '
        'MenuPermissionsRibbonPageGroup
        '
        Me.MenuPermissionsRibbonPageGroup.ItemLinks.Add(Me.MenuByUserBarButtonItem)
        Me.MenuPermissionsRibbonPageGroup.ItemLinks.Add(Me.MenuByPositionBarButtonItem)
        Me.MenuPermissionsRibbonPageGroup.ItemLinks.Add(Me.MenuByGroupBarButtonItem)
        Me.MenuPermissionsRibbonPageGroup.Name = "MenuPermissionsRibbonPageGroup"
        Me.MenuPermissionsRibbonPageGroup.Text = "B. Permisos de Menu"
        '
        'MenuByUserBarButtonItem
        '
        Me.MenuByUserBarButtonItem.Caption = "&A. Por Usuario"
        Me.MenuByUserBarButtonItem.Id = 53
        Me.MenuByUserBarButtonItem.ImageOptions.ImageIndex = 0
        Me.MenuByUserBarButtonItem.ImageOptions.LargeImageIndex = 29
        Me.MenuByUserBarButtonItem.Name = "MenuByUserBarButtonItem"
        ToolTipTitleItem11.Text = "Permisos de Menu por Usuario"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Mediante esta opcion podra configurar los permisos sobre el menu que tiene acces" & _
    "o determinado usuario"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Northbay Systems"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.MenuByUserBarButtonItem.SuperTip = SuperToolTip6
        '
        'MenuByPositionBarButtonItem
        '
        Me.MenuByPositionBarButtonItem.Caption = "&B. Por Puesto"
        Me.MenuByPositionBarButtonItem.Id = 54
        Me.MenuByPositionBarButtonItem.ImageOptions.ImageIndex = 0
        Me.MenuByPositionBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.MenuByPositionBarButtonItem.Name = "MenuByPositionBarButtonItem"
        ToolTipTitleItem13.Text = "Permisos de Menu por Puesto"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Mediante esta opcion usted podra configurar los permisos de menu que tiene deter" & _
    "minado puesto."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Northbay Systems"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.MenuByPositionBarButtonItem.SuperTip = SuperToolTip7
        '
        'MenuByGroupBarButtonItem
        '
        Me.MenuByGroupBarButtonItem.Caption = "&C. Por Grupo"
        Me.MenuByGroupBarButtonItem.Id = 55
        Me.MenuByGroupBarButtonItem.ImageOptions.ImageIndex = 1
        Me.MenuByGroupBarButtonItem.ImageOptions.LargeImageIndex = 24
        Me.MenuByGroupBarButtonItem.Name = "MenuByGroupBarButtonItem"
        ToolTipTitleItem15.Text = "Permisos de Menu por Grupo"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Mediante esta opcion usted podra configurar los diferentes permisos de menu que " & _
    "tiene determinado grupo."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Northbay Systems"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.MenuByGroupBarButtonItem.SuperTip = SuperToolTip8
        '
        'ProcessesRibbonPage
        '
        Me.ProcessesRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup})
        Me.ProcessesRibbonPage.ImageOptions.ImageIndex = 2
        Me.ProcessesRibbonPage.Name = "ProcessesRibbonPage"
        Me.ProcessesRibbonPage.Text = "B. Procesos"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.UserBookSincronizationBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "A. General"
        '
        'UserBookSincronizationBarButtonItem
        '
        Me.UserBookSincronizationBarButtonItem.Caption = "&A. Sincronizar Book Usuarios"
        Me.UserBookSincronizationBarButtonItem.Id = 56
        Me.UserBookSincronizationBarButtonItem.ImageOptions.ImageIndex = 2
        Me.UserBookSincronizationBarButtonItem.ImageOptions.LargeImageIndex = 20
        Me.UserBookSincronizationBarButtonItem.Name = "UserBookSincronizationBarButtonItem"
        ToolTipTitleItem17.Text = "Sincronizar Book de Usuarios"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Mediante esta opcion usted podra sincronizar la informacion que tiene en este mod" & _
    "ulo de configuracion de usuarios con el book de usuarios."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Northbay Systems"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.UserBookSincronizationBarButtonItem.SuperTip = SuperToolTip9
        '
        'ConfigurationMenuBarSubItem
        '
        Me.ConfigurationMenuBarSubItem.Caption = "&A. Configuracion"
        Me.ConfigurationMenuBarSubItem.Description = "Configuracion de las opciones generales de este modulo"
        Me.ConfigurationMenuBarSubItem.Id = 57
        Me.ConfigurationMenuBarSubItem.ImageOptions.LargeImageIndex = 23
        Me.ConfigurationMenuBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.GeneralConfigBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MenuPermitionsBarSubItem)})
        Me.ConfigurationMenuBarSubItem.Name = "ConfigurationMenuBarSubItem"
        '
        'GeneralConfigBarSubItem
        '
        Me.GeneralConfigBarSubItem.Caption = "&A. General"
        Me.GeneralConfigBarSubItem.Description = "Acceso a la configuracion general del modulo"
        Me.GeneralConfigBarSubItem.Id = 58
        Me.GeneralConfigBarSubItem.ImageOptions.ImageIndex = 1
        Me.GeneralConfigBarSubItem.ImageOptions.LargeImageIndex = 11
        Me.GeneralConfigBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.UserConfigBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SystemConfigBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PermissionsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PositionConfigBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.GroupConfigBarButtonItem)})
        Me.GeneralConfigBarSubItem.Name = "GeneralConfigBarSubItem"
        '
        'MenuPermitionsBarSubItem
        '
        Me.MenuPermitionsBarSubItem.Caption = "&B. Permisos de Menu"
        Me.MenuPermitionsBarSubItem.Description = "Configuracion de los permisos de menu"
        Me.MenuPermitionsBarSubItem.Id = 59
        Me.MenuPermitionsBarSubItem.ImageOptions.ImageIndex = 1
        Me.MenuPermitionsBarSubItem.ImageOptions.LargeImageIndex = 22
        Me.MenuPermitionsBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MenuByUserBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MenuByPositionBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MenuByGroupBarButtonItem)})
        Me.MenuPermitionsBarSubItem.Name = "MenuPermitionsBarSubItem"
        '
        'ProcessesBarSubItem
        '
        Me.ProcessesBarSubItem.Caption = "&B. Procesos"
        Me.ProcessesBarSubItem.Description = "Ejecutar los procesos de este modulo"
        Me.ProcessesBarSubItem.Id = 60
        Me.ProcessesBarSubItem.ImageOptions.ImageIndex = 2
        Me.ProcessesBarSubItem.ImageOptions.LargeImageIndex = 20
        Me.ProcessesBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.UserBookSincronizationBarButtonItem)})
        Me.ProcessesBarSubItem.Name = "ProcessesBarSubItem"
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = "&Z. Salir"
        Me.ExitBarButtonItem.Description = "Salir de este modulo"
        Me.ExitBarButtonItem.Id = 61
        Me.ExitBarButtonItem.ImageOptions.ImageIndex = 3
        Me.ExitBarButtonItem.ImageOptions.LargeImageIndex = 18
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        '
        'xPWM100012
        '
        Me.Appearance.Image = CType(resources.GetObject("xPWM100012.Appearance.Image"), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.BackgroundImageStore = My.Resources.Resources.MinetraUsuarios
        Me.ClientSize = New System.Drawing.Size(677, 382)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "xPWM100012"
        Me.Text = "ABCP"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConfigurationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralConfigRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SystemConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PermissionsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PositionConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuPermissionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MenuByUserBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuByPositionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuByGroupBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UserBookSincronizationBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessesRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ConfigurationMenuBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents GeneralConfigBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents MenuPermitionsBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ProcessesBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
