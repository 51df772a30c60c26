Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC100014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC100014))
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.TemplateConfigurationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.TemplateConfigRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopyTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TemplateSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.HeaderXtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.PrincipalXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.DetailGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DetailGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FieldsNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.NewFieldsNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.ClaveNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.TextoNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.NumeroNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.FechaNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.ArchivoNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.FieldLargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.FieldSmallImageCollection = New DevExpress.Utils.ImageCollection()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplateSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TemplateSplitContainerControl.SuspendLayout()
        CType(Me.HeaderXtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderXtraTabControl.SuspendLayout()
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldLargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewTemplateBarButtonItem, Me.SaveBarButtonItem, Me.SearchBarButtonItem, Me.CopyTemplateBarButtonItem, Me.DeleteTemplateBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TemplateConfigurationRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TemplateSplitContainerControl)
        Me.ClientPanel.Controls.Add(Me.FieldsNavBarControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 417)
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
        Me.LargeImageCollection.Images.SetKeyName(0, "Copy.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Documents Add.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Documents Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Documents Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Documents Search.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Folder 2.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Books.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Save 2.png")
        '
        'TemplateConfigurationRibbonPage
        '
        Me.TemplateConfigurationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TemplateConfigRibbonPageGroup})
        Me.TemplateConfigurationRibbonPage.Name = "TemplateConfigurationRibbonPage"
        Me.TemplateConfigurationRibbonPage.Text = "Configuración de Plantillas"
        '
        'TemplateConfigRibbonPageGroup
        '
        Me.TemplateConfigRibbonPageGroup.ItemLinks.Add(Me.NewTemplateBarButtonItem)
        Me.TemplateConfigRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.TemplateConfigRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.TemplateConfigRibbonPageGroup.ItemLinks.Add(Me.CopyTemplateBarButtonItem)
        Me.TemplateConfigRibbonPageGroup.ItemLinks.Add(Me.DeleteTemplateBarButtonItem)
        Me.TemplateConfigRibbonPageGroup.Name = "TemplateConfigRibbonPageGroup"
        Me.TemplateConfigRibbonPageGroup.Text = "Configuración de Plantillas"
        '
        'NewTemplateBarButtonItem
        '
        Me.NewTemplateBarButtonItem.Caption = "Nueva"
        Me.NewTemplateBarButtonItem.Id = 8
        Me.NewTemplateBarButtonItem.LargeImageIndex = 1
        Me.NewTemplateBarButtonItem.Name = "NewTemplateBarButtonItem"
        ToolTipTitleItem1.Text = "Nueva"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Prepara el formulario para crear una nueva plantilla"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Contoso Software"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.NewTemplateBarButtonItem.SuperTip = SuperToolTip1
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 9
        Me.SaveBarButtonItem.LargeImageIndex = 7
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem3.Text = "Guardar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Guarda la configuración de la plantilla que está editando actualmente."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Contoso Software"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip2
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 10
        Me.SearchBarButtonItem.LargeImageIndex = 4
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem5.Text = "Buscar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Busca la plantilla que desea editar."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Contoso Software"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip3
        '
        'CopyTemplateBarButtonItem
        '
        Me.CopyTemplateBarButtonItem.Caption = "Copiar"
        Me.CopyTemplateBarButtonItem.Id = 11
        Me.CopyTemplateBarButtonItem.LargeImageIndex = 0
        Me.CopyTemplateBarButtonItem.Name = "CopyTemplateBarButtonItem"
        ToolTipTitleItem7.Text = "Copiar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Copia la configuración de la plantilla que está editando actualmente y prepara l" &
    "a pantalla para guardarla en una nueva plantilla."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Contoso Software"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.CopyTemplateBarButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteTemplateBarButtonItem
        '
        Me.DeleteTemplateBarButtonItem.Caption = "Borrar"
        Me.DeleteTemplateBarButtonItem.Id = 12
        Me.DeleteTemplateBarButtonItem.LargeImageIndex = 2
        Me.DeleteTemplateBarButtonItem.Name = "DeleteTemplateBarButtonItem"
        ToolTipTitleItem9.Text = "Borrar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Borra la plantilla que está editando actualmente."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso Software"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.DeleteTemplateBarButtonItem.SuperTip = SuperToolTip5
        '
        'TemplateSplitContainerControl
        '
        Me.TemplateSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemplateSplitContainerControl.Horizontal = False
        Me.TemplateSplitContainerControl.Location = New System.Drawing.Point(140, 0)
        Me.TemplateSplitContainerControl.Name = "TemplateSplitContainerControl"
        Me.TemplateSplitContainerControl.Panel1.Controls.Add(Me.HeaderXtraTabControl)
        Me.TemplateSplitContainerControl.Panel1.Text = "Panel1"
        Me.TemplateSplitContainerControl.Panel2.Controls.Add(Me.DetailGridControl)
        Me.TemplateSplitContainerControl.Panel2.Text = "Panel2"
        Me.TemplateSplitContainerControl.Size = New System.Drawing.Size(646, 417)
        Me.TemplateSplitContainerControl.SplitterPosition = 256
        Me.TemplateSplitContainerControl.TabIndex = 0
        Me.TemplateSplitContainerControl.Text = "SplitContainerControl1"
        '
        'HeaderXtraTabControl
        '
        Me.HeaderXtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderXtraTabControl.Location = New System.Drawing.Point(0, 0)
        Me.HeaderXtraTabControl.Name = "HeaderXtraTabControl"
        Me.HeaderXtraTabControl.SelectedTabPage = Me.PrincipalXtraTabPage
        Me.HeaderXtraTabControl.Size = New System.Drawing.Size(646, 256)
        Me.HeaderXtraTabControl.TabIndex = 0
        Me.HeaderXtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.PrincipalXtraTabPage})
        '
        'PrincipalXtraTabPage
        '
        Me.PrincipalXtraTabPage.AllowDrop = True
        Me.PrincipalXtraTabPage.Name = "PrincipalXtraTabPage"
        Me.PrincipalXtraTabPage.Size = New System.Drawing.Size(640, 228)
        Me.PrincipalXtraTabPage.Text = "Principal"
        '
        'DetailGridControl
        '
        Me.DetailGridControl.AllowDrop = True
        Me.DetailGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailGridControl.Location = New System.Drawing.Point(0, 0)
        Me.DetailGridControl.MainView = Me.DetailGridView
        Me.DetailGridControl.MenuManager = Me.RibbonControl
        Me.DetailGridControl.Name = "DetailGridControl"
        Me.DetailGridControl.Size = New System.Drawing.Size(646, 156)
        Me.DetailGridControl.TabIndex = 0
        Me.DetailGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DetailGridView})
        '
        'DetailGridView
        '
        Me.DetailGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.DetailGridView.GridControl = Me.DetailGridControl
        Me.DetailGridView.Name = "DetailGridView"
        Me.DetailGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DetailGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DetailGridView.OptionsBehavior.Editable = False
        Me.DetailGridView.OptionsBehavior.ReadOnly = True
        Me.DetailGridView.OptionsView.ShowFooter = True
        Me.DetailGridView.OptionsView.ShowGroupPanel = False
        '
        'FieldsNavBarControl
        '
        Me.FieldsNavBarControl.ActiveGroup = Me.NewFieldsNavBarGroup
        Me.FieldsNavBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.FieldsNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NewFieldsNavBarGroup})
        Me.FieldsNavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.ClaveNavBarItem, Me.TextoNavBarItem, Me.NumeroNavBarItem, Me.FechaNavBarItem, Me.ArchivoNavBarItem})
        Me.FieldsNavBarControl.LargeImages = Me.FieldLargeImageCollection
        Me.FieldsNavBarControl.Location = New System.Drawing.Point(0, 0)
        Me.FieldsNavBarControl.Name = "FieldsNavBarControl"
        Me.FieldsNavBarControl.OptionsNavPane.ExpandButtonMode = DevExpress.Utils.Controls.ExpandButtonMode.Inverted
        Me.FieldsNavBarControl.OptionsNavPane.ExpandedWidth = 140
        Me.FieldsNavBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.FieldsNavBarControl.Size = New System.Drawing.Size(140, 417)
        Me.FieldsNavBarControl.SmallImages = Me.FieldSmallImageCollection
        Me.FieldsNavBarControl.TabIndex = 1
        Me.FieldsNavBarControl.Text = "NewFields"
        '
        'NewFieldsNavBarGroup
        '
        Me.NewFieldsNavBarGroup.Caption = "Campos Nuevos"
        Me.NewFieldsNavBarGroup.Expanded = True
        Me.NewFieldsNavBarGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.ClaveNavBarItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.TextoNavBarItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.NumeroNavBarItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.FechaNavBarItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.ArchivoNavBarItem)})
        Me.NewFieldsNavBarGroup.LargeImageIndex = 4
        Me.NewFieldsNavBarGroup.Name = "NewFieldsNavBarGroup"
        Me.NewFieldsNavBarGroup.SmallImageIndex = 4
        '
        'ClaveNavBarItem
        '
        Me.ClaveNavBarItem.Caption = "Clave"
        Me.ClaveNavBarItem.LargeImageIndex = 2
        Me.ClaveNavBarItem.Name = "ClaveNavBarItem"
        Me.ClaveNavBarItem.SmallImageIndex = 2
        ToolTipTitleItem11.Text = "Clave"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifica una columna Clave cuando desee que el usuario escriba valores unicos e" &
    " irrepetibles en este book o cuando desee hacer relaciones con otros books."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Contoso Software"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ClaveNavBarItem.SuperTip = SuperToolTip6
        '
        'TextoNavBarItem
        '
        Me.TextoNavBarItem.Caption = "Texto"
        Me.TextoNavBarItem.LargeImageIndex = 4
        Me.TextoNavBarItem.Name = "TextoNavBarItem"
        Me.TextoNavBarItem.SmallImageIndex = 4
        ToolTipTitleItem13.Text = "Texto"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Agregue un campo de Texto cuando desee que el usuario pueda escribir información" &
    " de tipo de Texto."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Contoso Software"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.TextoNavBarItem.SuperTip = SuperToolTip7
        '
        'NumeroNavBarItem
        '
        Me.NumeroNavBarItem.Caption = "Numero"
        Me.NumeroNavBarItem.LargeImageIndex = 3
        Me.NumeroNavBarItem.Name = "NumeroNavBarItem"
        Me.NumeroNavBarItem.SmallImageIndex = 3
        ToolTipTitleItem15.Text = "Número"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Agregue un campo Numero cuando desee que el usuario pueda ingresar valores numér" &
    "icos como cantidades, montos, porcentajes, formulas, etc."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Contoso Software"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.NumeroNavBarItem.SuperTip = SuperToolTip8
        '
        'FechaNavBarItem
        '
        Me.FechaNavBarItem.Caption = "Fecha"
        Me.FechaNavBarItem.LargeImageIndex = 0
        Me.FechaNavBarItem.Name = "FechaNavBarItem"
        Me.FechaNavBarItem.SmallImageIndex = 0
        ToolTipTitleItem17.Text = "Fecha"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Agregue un campo tipo Fecha cuando desee que el usuario elija una fecha del calen" &
    "dario."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Contoso Software"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.FechaNavBarItem.SuperTip = SuperToolTip9
        '
        'ArchivoNavBarItem
        '
        Me.ArchivoNavBarItem.Caption = "Archivo"
        Me.ArchivoNavBarItem.LargeImageIndex = 1
        Me.ArchivoNavBarItem.Name = "ArchivoNavBarItem"
        Me.ArchivoNavBarItem.SmallImageIndex = 1
        ToolTipTitleItem19.Text = "Archivo"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Agregue un campo tipo Archivo cuando desee que el usuario tenga la posibilidad de" &
    " adjuntar al documento archivos de word, excel o pdf con un tamaño máximo de 5 M" &
    "B"
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Contoso Software"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.ArchivoNavBarItem.SuperTip = SuperToolTip10
        '
        'FieldLargeImageCollection
        '
        Me.FieldLargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.FieldLargeImageCollection.ImageStream = CType(resources.GetObject("FieldLargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.FieldLargeImageCollection.Images.SetKeyName(0, "DateField.png")
        Me.FieldLargeImageCollection.Images.SetKeyName(1, "FileField.png")
        Me.FieldLargeImageCollection.Images.SetKeyName(2, "KeyField.png")
        Me.FieldLargeImageCollection.Images.SetKeyName(3, "NumericField.png")
        Me.FieldLargeImageCollection.Images.SetKeyName(4, "TextField.png")
        '
        'FieldSmallImageCollection
        '
        Me.FieldSmallImageCollection.ImageStream = CType(resources.GetObject("FieldSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.FieldSmallImageCollection.Images.SetKeyName(0, "DateField.png")
        Me.FieldSmallImageCollection.Images.SetKeyName(1, "FileField.png")
        Me.FieldSmallImageCollection.Images.SetKeyName(2, "KeyField.png")
        Me.FieldSmallImageCollection.Images.SetKeyName(3, "NumericField.png")
        Me.FieldSmallImageCollection.Images.SetKeyName(4, "TextField.png")
        '
        'xEBC100014
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBC100014"
        Me.Text = "Configuración de Plantillas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplateSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TemplateSplitContainerControl.ResumeLayout(False)
        CType(Me.HeaderXtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderXtraTabControl.ResumeLayout(False)
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldLargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents NewTemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TemplateConfigurationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TemplateConfigRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyTemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteTemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TemplateSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents HeaderXtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents PrincipalXtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents DetailGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents DetailGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FieldsNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NewFieldsNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents FieldSmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents FieldLargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ClaveNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents TextoNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NumeroNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents FechaNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents ArchivoNavBarItem As DevExpress.XtraNavBar.NavBarItem
End Class
End Namespace
