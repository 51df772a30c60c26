Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xESC300011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC300011))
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
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.RibbonTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.colId = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colParentId = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colDescription = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colMenuOptionId = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colOrder = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.colItemType = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.DbRibbonConfigurationBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DbFACTURaNTsminetraDataSet = New LORVAVEX.MINETRA.WinForms.dbFACTURaNTsminetraDataSet()
        Me.ItemImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.RibbonLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.RibbonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DbRibbonConfigurationTableAdapter = New LORVAVEX.MINETRA.WinForms.dbFACTURaNTsminetraDataSetTableAdapters.dbRibbonConfigurationTableAdapter()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ShortcutsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroupSave = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AddElementsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddPageBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AddGroupBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AddOptionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AdditionalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RemoveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReorderBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.RibbonTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbRibbonConfigurationBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbFACTURaNTsminetraDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RibbonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.AddPageBarButtonItem, Me.AddGroupBarButtonItem, Me.AddOptionBarButtonItem, Me.RemoveBarButtonItem, Me.ReorderBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ShortcutsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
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
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.RibbonTreeList)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(782, 417)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "GeneralLayoutControl"
        '
        'RibbonTreeList
        '
        Me.RibbonTreeList.AllowDrop = True
        Me.RibbonTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.colId, Me.colParentId, Me.colDescription, Me.colMenuOptionId, Me.colOrder, Me.colItemType})
        Me.RibbonTreeList.DataSource = Me.DbRibbonConfigurationBindingSource
        Me.RibbonTreeList.ImageIndexFieldName = "ItemType"
        Me.RibbonTreeList.KeyFieldName = "Id"
        Me.RibbonTreeList.Location = New System.Drawing.Point(24, 43)
        Me.RibbonTreeList.Name = "RibbonTreeList"
        Me.RibbonTreeList.OptionsBehavior.DragNodes = True
        Me.RibbonTreeList.OptionsBehavior.PopulateServiceColumns = True
        Me.RibbonTreeList.OptionsBehavior.SmartMouseHover = False
        Me.RibbonTreeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RibbonTreeList.OptionsView.ShowPreview = True
        Me.RibbonTreeList.ParentFieldName = "ParentId"
        Me.RibbonTreeList.SelectImageList = Me.ItemImageCollection
        Me.RibbonTreeList.Size = New System.Drawing.Size(734, 350)
        Me.RibbonTreeList.TabIndex = 4
        '
        'colId
        '
        Me.colId.FieldName = "Id"
        Me.colId.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.ReadOnly = True
        Me.colId.Width = 93
        '
        'colParentId
        '
        Me.colParentId.FieldName = "ParentId"
        Me.colParentId.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colParentId.Name = "colParentId"
        '
        'colDescription
        '
        Me.colDescription.Caption = "Descripción"
        Me.colDescription.FieldName = "Description"
        Me.colDescription.MinWidth = 33
        Me.colDescription.Name = "colDescription"
        Me.colDescription.OptionsColumn.AllowEdit = False
        Me.colDescription.OptionsColumn.AllowFocus = False
        Me.colDescription.OptionsColumn.AllowMove = False
        Me.colDescription.OptionsColumn.AllowMoveToCustomizationForm = False
        Me.colDescription.OptionsColumn.AllowSort = False
        Me.colDescription.OptionsColumn.ReadOnly = True
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 0
        '
        'colMenuOptionId
        '
        Me.colMenuOptionId.FieldName = "MenuOptionId"
        Me.colMenuOptionId.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colMenuOptionId.Name = "colMenuOptionId"
        '
        'colOrder
        '
        Me.colOrder.FieldName = "Order"
        Me.colOrder.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colOrder.Name = "colOrder"
        Me.colOrder.OptionsColumn.AllowEdit = False
        Me.colOrder.OptionsColumn.AllowFocus = False
        Me.colOrder.OptionsColumn.ReadOnly = True
        '
        'colItemType
        '
        Me.colItemType.FieldName = "ItemType"
        Me.colItemType.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colItemType.Name = "colItemType"
        '
        'DbRibbonConfigurationBindingSource
        '
        Me.DbRibbonConfigurationBindingSource.DataMember = "dbRibbonConfiguration"
        Me.DbRibbonConfigurationBindingSource.DataSource = Me.DbFACTURaNTsminetraDataSet
        Me.DbRibbonConfigurationBindingSource.Sort = ""
        '
        'DbFACTURaNTsminetraDataSet
        '
        Me.DbFACTURaNTsminetraDataSet.DataSetName = "dbFACTURaNTsminetraDataSet"
        Me.DbFACTURaNTsminetraDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ItemImageCollection
        '
        Me.ItemImageCollection.ImageStream = CType(resources.GetObject("ItemImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ItemImageCollection.Images.SetKeyName(0, "Documents.png")
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.RibbonLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 417)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'RibbonLayoutControlGroup
        '
        Me.RibbonLayoutControlGroup.CustomizationFormText = "Accesos Rapidos"
        Me.RibbonLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.RibbonLayoutControlItem})
        Me.RibbonLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.RibbonLayoutControlGroup.Name = "RibbonLayoutControlGroup"
        Me.RibbonLayoutControlGroup.Size = New System.Drawing.Size(762, 397)
        Me.RibbonLayoutControlGroup.Text = "Accesos Rapidos"
        '
        'RibbonLayoutControlItem
        '
        Me.RibbonLayoutControlItem.Control = Me.RibbonTreeList
        Me.RibbonLayoutControlItem.CustomizationFormText = "RibbonLayoutControlItem"
        Me.RibbonLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.RibbonLayoutControlItem.Name = "RibbonLayoutControlItem"
        Me.RibbonLayoutControlItem.Size = New System.Drawing.Size(738, 354)
        Me.RibbonLayoutControlItem.Text = "RibbonLayoutControlItem"
        Me.RibbonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.RibbonLayoutControlItem.TextToControlDistance = 0
        Me.RibbonLayoutControlItem.TextVisible = False
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "check_24.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "cancel_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Documents.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Objects 2.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "enable.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Symbol Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Rename.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Save.png")
        '
        'DbRibbonConfigurationTableAdapter
        '
        Me.DbRibbonConfigurationTableAdapter.ClearBeforeFill = True
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "Save24.gif")
        Me.SmallImageCollection.Images.SetKeyName(1, "enable.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "exit_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "Folder 2.png")
        Me.SmallImageCollection.Images.SetKeyName(4, "Objects 2.png")
        '
        'ShortcutsRibbonPage
        '
        Me.ShortcutsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroupSave, Me.AddElementsRibbonPageGroup, Me.AdditionalRibbonPageGroup})
        Me.ShortcutsRibbonPage.Name = "ShortcutsRibbonPage"
        Me.ShortcutsRibbonPage.Text = "Accesos Rápidos"
        '
        'RibbonPageGroupSave
        '
        Me.RibbonPageGroupSave.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroupSave.Name = "RibbonPageGroupSave"
        Me.RibbonPageGroupSave.Text = "Guardar"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guardar la configuración actual del arbol en la base de datos."
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 11
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guarda la configuracion actual del arbol en la base de datos."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Redwood Tools"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'AddElementsRibbonPageGroup
        '
        Me.AddElementsRibbonPageGroup.ItemLinks.Add(Me.AddPageBarButtonItem)
        Me.AddElementsRibbonPageGroup.ItemLinks.Add(Me.AddGroupBarButtonItem)
        Me.AddElementsRibbonPageGroup.ItemLinks.Add(Me.AddOptionBarButtonItem)
        Me.AddElementsRibbonPageGroup.Name = "AddElementsRibbonPageGroup"
        Me.AddElementsRibbonPageGroup.Text = "Agregar Elementos"
        '
        'AddPageBarButtonItem
        '
        Me.AddPageBarButtonItem.Caption = "Agregar Pagina"
        Me.AddPageBarButtonItem.Description = "Agregue una página al arbol de accesos directos"
        Me.AddPageBarButtonItem.Id = 9
        Me.AddPageBarButtonItem.LargeImageIndex = 6
        Me.AddPageBarButtonItem.Name = "AddPageBarButtonItem"
        ToolTipTitleItem3.Text = "Agregar Página"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Agregue una página al arbol de accesos directos"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Redwood Tools"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.AddPageBarButtonItem.SuperTip = SuperToolTip2
        '
        'AddGroupBarButtonItem
        '
        Me.AddGroupBarButtonItem.Caption = "Agregar Grupo"
        Me.AddGroupBarButtonItem.Description = "Agregue un grupo de botones a la página seleccionada."
        Me.AddGroupBarButtonItem.Id = 10
        Me.AddGroupBarButtonItem.LargeImageIndex = 7
        Me.AddGroupBarButtonItem.Name = "AddGroupBarButtonItem"
        ToolTipTitleItem5.Text = "Agregar Grupo"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Agregue un grupo de botones a la página seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Redwood Tools"
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem3)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.AddGroupBarButtonItem.SuperTip = SuperToolTip4
        Me.AddGroupBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AddOptionBarButtonItem
        '
        Me.AddOptionBarButtonItem.Caption = "Agregar Opcion"
        Me.AddOptionBarButtonItem.Description = "Agregue una opcion al grupo de botones seleccionado."
        Me.AddOptionBarButtonItem.Id = 11
        Me.AddOptionBarButtonItem.LargeImageIndex = 8
        Me.AddOptionBarButtonItem.Name = "AddOptionBarButtonItem"
        ToolTipTitleItem7.Text = "Agregar Opcion"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Agregue una opcion al grupo de botones seleccionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Redwood Tools"
        SuperToolTip5.Items.Add(ToolTipTitleItem7)
        SuperToolTip5.Items.Add(ToolTipItem4)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        Me.AddOptionBarButtonItem.SuperTip = SuperToolTip5
        '
        'AdditionalRibbonPageGroup
        '
        Me.AdditionalRibbonPageGroup.ItemLinks.Add(Me.RemoveBarButtonItem)
        Me.AdditionalRibbonPageGroup.ItemLinks.Add(Me.ReorderBarButtonItem)
        Me.AdditionalRibbonPageGroup.Name = "AdditionalRibbonPageGroup"
        Me.AdditionalRibbonPageGroup.Text = "Adicional"
        '
        'RemoveBarButtonItem
        '
        Me.RemoveBarButtonItem.Caption = "Quitar"
        Me.RemoveBarButtonItem.Description = "Quitar el elemento seleccionado del arbol."
        Me.RemoveBarButtonItem.Id = 12
        Me.RemoveBarButtonItem.LargeImageIndex = 9
        Me.RemoveBarButtonItem.Name = "RemoveBarButtonItem"
        ToolTipTitleItem9.Text = "Quitar elemento"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Quitar el elemento seleccionado."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Redwood Tools"
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        SuperToolTip3.Items.Add(ToolTipItem5)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip3.Items.Add(ToolTipTitleItem10)
        Me.RemoveBarButtonItem.SuperTip = SuperToolTip3
        '
        'ReorderBarButtonItem
        '
        Me.ReorderBarButtonItem.Caption = "Reordenar"
        Me.ReorderBarButtonItem.Description = "Reordena los elementos del grupo o pagina seleccionados."
        Me.ReorderBarButtonItem.Id = 13
        Me.ReorderBarButtonItem.LargeImageIndex = 10
        Me.ReorderBarButtonItem.Name = "ReorderBarButtonItem"
        ToolTipTitleItem11.Text = "Reordenar Elementos"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Reordena los elementos del grupo o pagina seleccionados."
        ToolTipTitleItem13.LeftIndent = 6
        ToolTipTitleItem13.Text = "Redwood Tools"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem13)
        Me.ReorderBarButtonItem.SuperTip = SuperToolTip6
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://www.toolvendor.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'xESC300011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xESC300011"
        Me.Text = "CONFIGURACION DE ACCESOS RÁPIDOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.RibbonTreeList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbRibbonConfigurationBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbFACTURaNTsminetraDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RibbonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents RibbonTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents colId As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colParentId As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colDescription As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colMenuOptionId As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colOrder As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents colItemType As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RibbonLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RibbonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ItemImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DbFACTURaNTsminetraDataSet As LORVAVEX.MINETRA.WinForms.dbFACTURaNTsminetraDataSet
    Friend WithEvents DbRibbonConfigurationBindingSource As BindingSource
    Friend WithEvents DbRibbonConfigurationTableAdapter As dbFACTURaNTsminetraDataSetTableAdapters.dbRibbonConfigurationTableAdapter
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ShortcutsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupSave As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddPageBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AddGroupBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AddElementsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddOptionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RemoveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AdditionalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ReorderBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Service11 As CoreFoundation.MinetraToolService.Service1
End Class
End Namespace
