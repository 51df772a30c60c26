Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC120013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC120013))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.BookListGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BookCollectionGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TemplateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookTypesRepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.NextFolioGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HeaderTableNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DetailTableNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FileNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ModuleNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ProyectoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GenralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu2 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.ExternalBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExternalBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RelationsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DocumentsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TablesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherConfigRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EventsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonIte = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookListGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookCollectionGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.PopupMenu1
        Me.RibbonControl.ApplicationButtonImageOptions.Image = My.Resources.Resources.Minetra2
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Images = Me.SmallImageCollection
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.Size = New System.Drawing.Size(1113, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.BookListGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(1113, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        '
        'BookListGridControl
        '
        Me.BookListGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookListGridControl.Location = New System.Drawing.Point(0, 0)
        Me.BookListGridControl.MainView = Me.BookCollectionGridView
        Me.BookListGridControl.MenuManager = Me.RibbonControl
        Me.BookListGridControl.Name = "BookListGridControl"
        Me.BookListGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.BookTypesRepositoryItemImageComboBox, Me.RepositoryItemLookUpEdit1})
        Me.BookListGridControl.Size = New System.Drawing.Size(1113, 414)
        Me.BookListGridControl.TabIndex = 0
        Me.BookListGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BookCollectionGridView})
        '
        'BookCollectionGridView
        '
        Me.BookCollectionGridView.Appearance.GroupButton.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BookCollectionGridView.Appearance.GroupButton.Options.UseFont = True
        Me.BookCollectionGridView.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookCollectionGridView.Appearance.HeaderPanel.Options.UseFont = True
        Me.BookCollectionGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.TemplateGridColumn, Me.DescriptionGridColumn, Me.BookTypeGridColumn, Me.NextFolioGridColumn, Me.HeaderTableNameGridColumn, Me.DetailTableNameGridColumn, Me.FileNameGridColumn, Me.ModuleNameGridColumn, Me.ProyectoGridColumn})
        Me.BookCollectionGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BookCollectionGridView.GridControl = Me.BookListGridControl
        Me.BookCollectionGridView.GroupCount = 1
        Me.BookCollectionGridView.GroupPanelText = "Arrastra una columna aqui para agrupar la informacion mediante esa columna."
        Me.BookCollectionGridView.Name = "BookCollectionGridView"
        Me.BookCollectionGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.BookCollectionGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.BookCollectionGridView.OptionsBehavior.Editable = False
        Me.BookCollectionGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BookTypeGridColumn, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.NameGridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IdGridColumn
        '
        Me.IdGridColumn.AppearanceCell.Image = My.Resources.Resources.cancel_24
        Me.IdGridColumn.AppearanceCell.Options.UseImage = True
        Me.IdGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdGridColumn.AppearanceHeader.Image = My.Resources.Resources.check_24
        Me.IdGridColumn.AppearanceHeader.Options.UseFont = True
        Me.IdGridColumn.AppearanceHeader.Options.UseImage = True
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "cve_bloq"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.ToolTip = "Id del book"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 50
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "des_bloq"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.AllowFocus = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "des_bloq", "Registros {0}")})
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        Me.NameGridColumn.Width = 88
        '
        'TemplateGridColumn
        '
        Me.TemplateGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateGridColumn.AppearanceHeader.Options.UseFont = True
        Me.TemplateGridColumn.Caption = "Plantilla"
        Me.TemplateGridColumn.FieldName = "desc_doc"
        Me.TemplateGridColumn.Name = "TemplateGridColumn"
        Me.TemplateGridColumn.OptionsColumn.AllowEdit = False
        Me.TemplateGridColumn.OptionsColumn.AllowFocus = False
        Me.TemplateGridColumn.OptionsColumn.ReadOnly = True
        Me.TemplateGridColumn.ToolTip = "Plantilla que utiliza este book"
        Me.TemplateGridColumn.Visible = True
        Me.TemplateGridColumn.VisibleIndex = 3
        Me.TemplateGridColumn.Width = 88
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionGridColumn.AppearanceHeader.Options.UseFont = True
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "nom_largo"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.ToolTip = "Descripción larga del book."
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 2
        Me.DescriptionGridColumn.Width = 100
        '
        'BookTypeGridColumn
        '
        Me.BookTypeGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookTypeGridColumn.AppearanceHeader.Options.UseFont = True
        Me.BookTypeGridColumn.Caption = "Tipo"
        Me.BookTypeGridColumn.ColumnEdit = Me.BookTypesRepositoryItemImageComboBox
        Me.BookTypeGridColumn.FieldName = "booktype"
        Me.BookTypeGridColumn.Name = "BookTypeGridColumn"
        Me.BookTypeGridColumn.OptionsColumn.AllowEdit = False
        Me.BookTypeGridColumn.OptionsColumn.AllowFocus = False
        Me.BookTypeGridColumn.OptionsColumn.ReadOnly = True
        Me.BookTypeGridColumn.ToolTip = "Tipo de book"
        Me.BookTypeGridColumn.Visible = True
        Me.BookTypeGridColumn.VisibleIndex = 4
        Me.BookTypeGridColumn.Width = 58
        '
        'BookTypesRepositoryItemImageComboBox
        '
        Me.BookTypesRepositoryItemImageComboBox.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BookTypesRepositoryItemImageComboBox.Appearance.Options.UseFont = True
        Me.BookTypesRepositoryItemImageComboBox.AutoHeight = False
        Me.BookTypesRepositoryItemImageComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookTypesRepositoryItemImageComboBox.Name = "BookTypesRepositoryItemImageComboBox"
        Me.BookTypesRepositoryItemImageComboBox.SmallImages = Me.SmallImageCollection
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "Bulb On.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "ExcelIcon64.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "Favorites.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "Group.png")
        Me.SmallImageCollection.Images.SetKeyName(4, "Hard Drive.png")
        Me.SmallImageCollection.Images.SetKeyName(5, "Symbol New.png")
        Me.SmallImageCollection.Images.SetKeyName(6, "Symbol Stop 2.png")
        Me.SmallImageCollection.Images.SetKeyName(7, "Symbol Warning .png")
        Me.SmallImageCollection.Images.SetKeyName(8, "Time 2.png")
        Me.SmallImageCollection.Images.SetKeyName(9, "Tutorial 2.png")
        '
        'NextFolioGridColumn
        '
        Me.NextFolioGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextFolioGridColumn.AppearanceHeader.Options.UseFont = True
        Me.NextFolioGridColumn.Caption = "Folio Actual"
        Me.NextFolioGridColumn.FieldName = "fol_act"
        Me.NextFolioGridColumn.Name = "NextFolioGridColumn"
        Me.NextFolioGridColumn.OptionsColumn.AllowEdit = False
        Me.NextFolioGridColumn.OptionsColumn.AllowFocus = False
        Me.NextFolioGridColumn.OptionsColumn.ReadOnly = True
        Me.NextFolioGridColumn.ToolTip = "Folio Actual"
        Me.NextFolioGridColumn.Visible = True
        Me.NextFolioGridColumn.VisibleIndex = 4
        Me.NextFolioGridColumn.Width = 50
        '
        'HeaderTableNameGridColumn
        '
        Me.HeaderTableNameGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderTableNameGridColumn.AppearanceHeader.Options.UseFont = True
        Me.HeaderTableNameGridColumn.Caption = "Encabezado"
        Me.HeaderTableNameGridColumn.FieldName = "tab_enc"
        Me.HeaderTableNameGridColumn.Name = "HeaderTableNameGridColumn"
        Me.HeaderTableNameGridColumn.OptionsColumn.AllowEdit = False
        Me.HeaderTableNameGridColumn.OptionsColumn.AllowFocus = False
        Me.HeaderTableNameGridColumn.OptionsColumn.ReadOnly = True
        Me.HeaderTableNameGridColumn.ToolTip = "Tabla de encabezado para este book"
        Me.HeaderTableNameGridColumn.Visible = True
        Me.HeaderTableNameGridColumn.VisibleIndex = 5
        Me.HeaderTableNameGridColumn.Width = 77
        '
        'DetailTableNameGridColumn
        '
        Me.DetailTableNameGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailTableNameGridColumn.AppearanceHeader.Options.UseFont = True
        Me.DetailTableNameGridColumn.Caption = "Detalle"
        Me.DetailTableNameGridColumn.FieldName = "tab_det"
        Me.DetailTableNameGridColumn.Name = "DetailTableNameGridColumn"
        Me.DetailTableNameGridColumn.OptionsColumn.AllowEdit = False
        Me.DetailTableNameGridColumn.OptionsColumn.AllowFocus = False
        Me.DetailTableNameGridColumn.OptionsColumn.ReadOnly = True
        Me.DetailTableNameGridColumn.ToolTip = "Tabla de detalle del book"
        Me.DetailTableNameGridColumn.Visible = True
        Me.DetailTableNameGridColumn.VisibleIndex = 6
        Me.DetailTableNameGridColumn.Width = 77
        '
        'FileNameGridColumn
        '
        Me.FileNameGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileNameGridColumn.AppearanceHeader.Options.UseFont = True
        Me.FileNameGridColumn.Caption = "Archivo Excel"
        Me.FileNameGridColumn.FieldName = "Filename"
        Me.FileNameGridColumn.Name = "FileNameGridColumn"
        Me.FileNameGridColumn.OptionsColumn.AllowEdit = False
        Me.FileNameGridColumn.OptionsColumn.AllowFocus = False
        Me.FileNameGridColumn.OptionsColumn.ReadOnly = True
        Me.FileNameGridColumn.Visible = True
        Me.FileNameGridColumn.VisibleIndex = 7
        Me.FileNameGridColumn.Width = 121
        '
        'ModuleNameGridColumn
        '
        Me.ModuleNameGridColumn.Caption = "Nombre del Modulo"
        Me.ModuleNameGridColumn.FieldName = "ModuleName"
        Me.ModuleNameGridColumn.Name = "ModuleNameGridColumn"
        Me.ModuleNameGridColumn.Visible = True
        Me.ModuleNameGridColumn.VisibleIndex = 8
        '
        'ProyectoGridColumn
        '
        Me.ProyectoGridColumn.Caption = "Proyecto"
        Me.ProyectoGridColumn.ColumnEdit = Me.RepositoryItemLookUpEdit1
        Me.ProyectoGridColumn.FieldName = "projectId"
        Me.ProyectoGridColumn.Name = "ProyectoGridColumn"
        Me.ProyectoGridColumn.Visible = True
        Me.ProyectoGridColumn.VisibleIndex = 9
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.NullText = ""
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "AddBook.jpg")
        Me.LargeImageCollection.Images.SetKeyName(1, "DeleteBook.jpg")
        Me.LargeImageCollection.Images.SetKeyName(2, "EditBook.jpg")
        Me.LargeImageCollection.Images.SetKeyName(3, "Events.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Table Add.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Document 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Window Dialog.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Books Add.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Books Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Books Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Find.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Books Search.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Search.png")
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GenralRibbonPageGroup, Me.RelationsRibbonPageGroup, Me.OtherConfigRibbonPageGroup, Me.RibbonPageGroup1})
        Me.GeneralRibbonPage.KeyTip = "BOTONES DE USO GENERAL"
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'GenralRibbonPageGroup
        '
        Me.GenralRibbonPageGroup.ItemLinks.Add(Me.NewBookBarButtonItem)
        Me.GenralRibbonPageGroup.ItemLinks.Add(Me.ExternalBooksBarButtonItem)
        Me.GenralRibbonPageGroup.ItemLinks.Add(Me.EditBookBarButtonItem)
        Me.GenralRibbonPageGroup.ItemLinks.Add(Me.DeleteBookBarButtonItem)
        Me.GenralRibbonPageGroup.KeyTip = "BOTONES DE USO GENERAL"
        Me.GenralRibbonPageGroup.Name = "GenralRibbonPageGroup"
        Me.GenralRibbonPageGroup.Text = "ABC"
        '
        'NewBookBarButtonItem
        '
        Me.NewBookBarButtonItem.Caption = "Agregar"
        Me.NewBookBarButtonItem.Description = "Agregar un nuevo book"
        Me.NewBookBarButtonItem.DropDownControl = Me.PopupMenu2
        Me.NewBookBarButtonItem.Id = 1
        Me.NewBookBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.NewBookBarButtonItem.Name = "NewBookBarButtonItem"
        Me.NewBookBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Agregar un book"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Sirve para agregar un nuevo book a su proyecto."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.NewBookBarButtonItem.SuperTip = SuperToolTip1
        '
        'PopupMenu2
        '
        Me.PopupMenu2.ItemLinks.Add(Me.ExternalBookBarButtonItem)
        Me.PopupMenu2.Name = "PopupMenu2"
        Me.PopupMenu2.Ribbon = Me.RibbonControl
        '
        'ExternalBookBarButtonItem
        '
        Me.ExternalBookBarButtonItem.Caption = "Book Externo"
        Me.ExternalBookBarButtonItem.Id = 15
        Me.ExternalBookBarButtonItem.Name = "ExternalBookBarButtonItem"
        ToolTipTitleItem3.Text = "Agregar Book Externo"
        ToolTipItem2.Text = "Opción para agregar nuevo book externo."
        ToolTipItem3.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipItem3)
        Me.ExternalBookBarButtonItem.SuperTip = SuperToolTip2
        '
        'ExternalBooksBarButtonItem
        '
        Me.ExternalBooksBarButtonItem.Caption = "Agregar Book Externo"
        Me.ExternalBooksBarButtonItem.Id = 16
        Me.ExternalBooksBarButtonItem.ImageOptions.Image = CType(resources.GetObject("ExternalBooksBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.ExternalBooksBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("ExternalBooksBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ExternalBooksBarButtonItem.Name = "ExternalBooksBarButtonItem"
        ToolTipTitleItem4.Text = "Agregar Book Externo"
        ToolTipItem4.Text = "Opción para agregar books que se encuentran en otros proyectos."
        ToolTipTitleItem5.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem4)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        Me.ExternalBooksBarButtonItem.SuperTip = SuperToolTip3
        '
        'EditBookBarButtonItem
        '
        Me.EditBookBarButtonItem.Caption = "Editar"
        Me.EditBookBarButtonItem.Id = 2
        Me.EditBookBarButtonItem.ImageOptions.LargeImageIndex = 9
        Me.EditBookBarButtonItem.Name = "EditBookBarButtonItem"
        ToolTipTitleItem6.Text = "Editar un book."
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Sirve para editar el book actualmente seleccionado. Para poder acceder a esta opc" &
    "ión primero debe seleccionar un book que desea editar y posteriormente presionar" &
    " este botón."
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        SuperToolTip4.Items.Add(ToolTipItem5)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        Me.EditBookBarButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteBookBarButtonItem
        '
        Me.DeleteBookBarButtonItem.Caption = "Borrar"
        Me.DeleteBookBarButtonItem.Description = "Delete a book"
        Me.DeleteBookBarButtonItem.Id = 3
        Me.DeleteBookBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.DeleteBookBarButtonItem.Name = "DeleteBookBarButtonItem"
        ToolTipTitleItem8.Text = "Borrar un book"
        ToolTipItem6.LeftIndent = 6
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        SuperToolTip5.Items.Add(ToolTipItem6)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        Me.DeleteBookBarButtonItem.SuperTip = SuperToolTip5
        '
        'RelationsRibbonPageGroup
        '
        Me.RelationsRibbonPageGroup.ItemLinks.Add(Me.DocumentsBarButtonItem)
        Me.RelationsRibbonPageGroup.ItemLinks.Add(Me.TablesBarButtonItem)
        Me.RelationsRibbonPageGroup.ItemLinks.Add(Me.TemplateBarButtonItem)
        Me.RelationsRibbonPageGroup.ItemLinks.Add(Me.ViewsBarButtonItem)
        Me.RelationsRibbonPageGroup.Name = "RelationsRibbonPageGroup"
        Me.RelationsRibbonPageGroup.Text = "Otras Opciones"
        '
        'DocumentsBarButtonItem
        '
        Me.DocumentsBarButtonItem.Caption = "Captura de Documentos"
        Me.DocumentsBarButtonItem.Id = 8
        Me.DocumentsBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.DocumentsBarButtonItem.Name = "DocumentsBarButtonItem"
        ToolTipTitleItem10.Text = "Captura de Documento"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Con la opción se genera un nuevo registro. Debe seleccionar primero el book y pos" &
    "teriormente presionar este botón."
        ToolTipTitleItem11.LeftIndent = 6
        ToolTipTitleItem11.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem10)
        SuperToolTip6.Items.Add(ToolTipItem7)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        Me.DocumentsBarButtonItem.SuperTip = SuperToolTip6
        '
        'TablesBarButtonItem
        '
        Me.TablesBarButtonItem.Caption = "Captura de Tabla"
        Me.TablesBarButtonItem.Id = 9
        Me.TablesBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.TablesBarButtonItem.Name = "TablesBarButtonItem"
        ToolTipTitleItem12.Text = "Captura de Tabla"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Con esta opción se hacen capturas a través de excel de uno o varios documentos. D" &
    "ebe seleccionar primero el book y posteriormente presionar este boton."
        ToolTipTitleItem13.LeftIndent = 6
        ToolTipTitleItem13.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem12)
        SuperToolTip7.Items.Add(ToolTipItem8)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        Me.TablesBarButtonItem.SuperTip = SuperToolTip7
        '
        'TemplateBarButtonItem
        '
        Me.TemplateBarButtonItem.Caption = "Modificación de Plantilla"
        Me.TemplateBarButtonItem.Id = 10
        Me.TemplateBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.TemplateBarButtonItem.Name = "TemplateBarButtonItem"
        ToolTipTitleItem14.Text = "Modificación de Plantilla"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Esta opción manda a la configuración de la plantilla para modificar, crear, edita" &
    "r y/o eliminar los campos de captura."
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem14)
        SuperToolTip8.Items.Add(ToolTipItem9)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        Me.TemplateBarButtonItem.SuperTip = SuperToolTip8
        '
        'ViewsBarButtonItem
        '
        Me.ViewsBarButtonItem.Caption = "Vistas"
        Me.ViewsBarButtonItem.Id = 11
        Me.ViewsBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.ViewsBarButtonItem.Name = "ViewsBarButtonItem"
        ToolTipTitleItem16.Text = "Vistas"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Muestra las vistas que se han generado del book seleccionado."
        ToolTipTitleItem17.LeftIndent = 6
        ToolTipTitleItem17.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem16)
        SuperToolTip9.Items.Add(ToolTipItem10)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        Me.ViewsBarButtonItem.SuperTip = SuperToolTip9
        Me.ViewsBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'OtherConfigRibbonPageGroup
        '
        Me.OtherConfigRibbonPageGroup.ItemLinks.Add(Me.EventsBarButtonItem)
        Me.OtherConfigRibbonPageGroup.Name = "OtherConfigRibbonPageGroup"
        Me.OtherConfigRibbonPageGroup.Text = "Otras Configuraciones"
        '
        'EventsBarButtonItem
        '
        Me.EventsBarButtonItem.Caption = "Eventos"
        Me.EventsBarButtonItem.Id = 4
        Me.EventsBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.EventsBarButtonItem.Name = "EventsBarButtonItem"
        ToolTipTitleItem18.Text = "Eventos de un book"
        ToolTipItem11.LeftIndent = 6
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem18)
        SuperToolTip10.Items.Add(ToolTipItem11)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        Me.EventsBarButtonItem.SuperTip = SuperToolTip10
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PreviewBarButtonIte)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PreviewBarButtonIte
        '
        Me.PreviewBarButtonIte.Caption = "Vista Previa"
        Me.PreviewBarButtonIte.Id = 13
        Me.PreviewBarButtonIte.ImageOptions.LargeImageIndex = 13
        Me.PreviewBarButtonIte.Name = "PreviewBarButtonIte"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 14
        Me.Export2ExcelBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Busqueda"
        Me.SearchBarButtonItem.Id = 12
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem20.Text = "Busqueda"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Activa el panel de busqueda rápida de books."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "RalleNia"
        SuperToolTip11.Items.Add(ToolTipTitleItem20)
        SuperToolTip11.Items.Add(ToolTipItem12)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip11
        '
        'PopupMenu1
        '
        Me.PopupMenu1.ItemLinks.Add(Me.BarSubItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.BarSubItem2)
        Me.PopupMenu1.Name = "PopupMenu1"
        Me.PopupMenu1.Ribbon = Me.RibbonControl
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "General"
        Me.BarSubItem1.Id = 6
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.NewBookBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EditBookBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteBookBarButtonItem)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "Otras configuraciones"
        Me.BarSubItem2.Id = 7
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EventsBarButtonItem)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'xEBC120013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1113, 579)
        Me.DescripcionFormulario = "Formulario que permite la creación, alta y modificación de la configuración de l" &
    "os books de Minetra"
        Me.FechaCreacionFormulario = New Date(2019, 5, 10, 12, 10, 34, 0)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC120013.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "xEBC120013"
        Me.ProgramadorAutor = "Ing. Mario Fuentes Lara"
        Me.Text = "CONFIGURACION DE BOOKS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookListGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookCollectionGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BookListGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents BookCollectionGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TemplateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NextFolioGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HeaderTableNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DetailTableNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FileNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents NewBookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GenralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditBookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RelationsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EventsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents DocumentsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TablesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherConfigRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ViewsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BookTypesRepositoryItemImageComboBox As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonIte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ModuleNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents ExternalBookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProyectoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ExternalBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
