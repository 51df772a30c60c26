Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC100013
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC100013))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.mnuSecundario = New System.Windows.Forms.ContextMenu()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.treeMenu = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ConfigurationMenuRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MenuConfigurationRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddElementBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditElementBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReorderRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.MoveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReorderBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherConfigurationsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PermitionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ShortcutsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddElementBarButtonItem, Me.EditElementBarButtonItem, Me.DeleteBarButtonItem, Me.MoveBarButtonItem, Me.ReorderBarButtonItem, Me.PermitionsBarButtonItem, Me.ShortcutsBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ConfigurationMenuRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.treeMenu)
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
        'mnuSecundario
        '
        Me.mnuSecundario.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem1, Me.MenuItem3, Me.MenuItem5, Me.MenuItem4})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Nuevo elemento..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "Reordenar..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "Editar"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "Borrar"
        '
        'treeMenu
        '
        Me.treeMenu.AllowDrop = True
        Me.treeMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.treeMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMenu.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeMenu.ImageIndex = 0
        Me.treeMenu.ImageList = Me.ImageList1
        Me.treeMenu.Location = New System.Drawing.Point(0, 0)
        Me.treeMenu.Name = "treeMenu"
        Me.treeMenu.SelectedImageIndex = 0
        Me.treeMenu.Size = New System.Drawing.Size(782, 404)
        Me.treeMenu.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Data 0 Sitemap.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search-Engines.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Document 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Document 2 Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Security Security.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Data 1 Check.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Symbol Add 2.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Symbol Delete 2.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Symbol Pencil.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Symbol Restricted 2.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Rename.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Contact 2 Stop.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Menu.png")
        '
        'ConfigurationMenuRibbonPage
        '
        Me.ConfigurationMenuRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MenuConfigurationRibbonPageGroup, Me.ReorderRibbonPageGroup, Me.OtherConfigurationsRibbonPageGroup})
        Me.ConfigurationMenuRibbonPage.Name = "ConfigurationMenuRibbonPage"
        Me.ConfigurationMenuRibbonPage.Text = "Configuración de Menú"
        '
        'MenuConfigurationRibbonPageGroup
        '
        Me.MenuConfigurationRibbonPageGroup.ItemLinks.Add(Me.AddElementBarButtonItem)
        Me.MenuConfigurationRibbonPageGroup.ItemLinks.Add(Me.EditElementBarButtonItem)
        Me.MenuConfigurationRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.MenuConfigurationRibbonPageGroup.Name = "MenuConfigurationRibbonPageGroup"
        Me.MenuConfigurationRibbonPageGroup.Text = "Configuración de Menús"
        '
        'AddElementBarButtonItem
        '
        Me.AddElementBarButtonItem.Caption = "Nuevo"
        Me.AddElementBarButtonItem.Id = 8
        Me.AddElementBarButtonItem.LargeImageIndex = 14
        Me.AddElementBarButtonItem.Name = "AddElementBarButtonItem"
        ToolTipTitleItem3.Text = "Nuevo"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Agregar un nuevo elemento al Menu"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        Me.AddElementBarButtonItem.SuperTip = SuperToolTip3
        '
        'EditElementBarButtonItem
        '
        Me.EditElementBarButtonItem.Caption = "Editar"
        Me.EditElementBarButtonItem.Id = 9
        Me.EditElementBarButtonItem.LargeImageIndex = 16
        Me.EditElementBarButtonItem.Name = "EditElementBarButtonItem"
        ToolTipTitleItem5.Text = "Editar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite editar el elemento de menu seleccionado actualmente."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.EditElementBarButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 15
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem7.Text = "Borrar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite eliminar el elemento seleccionado actualmente."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem7)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip5
        '
        'ReorderRibbonPageGroup
        '
        Me.ReorderRibbonPageGroup.ItemLinks.Add(Me.MoveBarButtonItem)
        Me.ReorderRibbonPageGroup.ItemLinks.Add(Me.ReorderBarButtonItem)
        Me.ReorderRibbonPageGroup.Name = "ReorderRibbonPageGroup"
        Me.ReorderRibbonPageGroup.Text = "Reordenar"
        '
        'MoveBarButtonItem
        '
        Me.MoveBarButtonItem.Caption = "Mover"
        Me.MoveBarButtonItem.Id = 11
        Me.MoveBarButtonItem.LargeImageIndex = 11
        Me.MoveBarButtonItem.Name = "MoveBarButtonItem"
        ToolTipTitleItem9.Text = "Mover"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Permite desbloquear los elementos para poder moverlos"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem9)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem10)
        Me.MoveBarButtonItem.SuperTip = SuperToolTip6
        '
        'ReorderBarButtonItem
        '
        Me.ReorderBarButtonItem.Caption = "Reordenar"
        Me.ReorderBarButtonItem.Id = 12
        Me.ReorderBarButtonItem.LargeImageIndex = 18
        Me.ReorderBarButtonItem.Name = "ReorderBarButtonItem"
        ToolTipTitleItem11.Text = "Reordenar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite reordenar los nodos pertenecientes a un nodo padre."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem11)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem12)
        Me.ReorderBarButtonItem.SuperTip = SuperToolTip7
        '
        'OtherConfigurationsRibbonPageGroup
        '
        Me.OtherConfigurationsRibbonPageGroup.ItemLinks.Add(Me.PermitionsBarButtonItem)
        Me.OtherConfigurationsRibbonPageGroup.ItemLinks.Add(Me.ShortcutsBarButtonItem)
        Me.OtherConfigurationsRibbonPageGroup.Name = "OtherConfigurationsRibbonPageGroup"
        Me.OtherConfigurationsRibbonPageGroup.Text = "Otras Configuraciones"
        '
        'PermitionsBarButtonItem
        '
        Me.PermitionsBarButtonItem.Caption = "Permisos"
        Me.PermitionsBarButtonItem.Id = 13
        Me.PermitionsBarButtonItem.LargeImageIndex = 19
        Me.PermitionsBarButtonItem.Name = "PermitionsBarButtonItem"
        ToolTipTitleItem13.Text = "Permisos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Permite configurar los permisos de menu correspondientes a este elemento."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem13)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem14)
        Me.PermitionsBarButtonItem.SuperTip = SuperToolTip8
        '
        'ShortcutsBarButtonItem
        '
        Me.ShortcutsBarButtonItem.Caption = "Accesos Rápidos"
        Me.ShortcutsBarButtonItem.Id = 14
        Me.ShortcutsBarButtonItem.LargeImageIndex = 20
        Me.ShortcutsBarButtonItem.Name = "ShortcutsBarButtonItem"
        ToolTipTitleItem15.Text = "Accesos Rápidos"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Permite configurar los accesos rápidos de la aplicación."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem15)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem16)
        Me.ShortcutsBarButtonItem.SuperTip = SuperToolTip9
        '
        'xESC100013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xESC100013"
        Me.Text = "Configuración de Menú"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents treeMenu As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuSecundario As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddElementBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ConfigurationMenuRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MenuConfigurationRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditElementBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MoveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReorderBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReorderRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OtherConfigurationsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PermitionsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ShortcutsBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
