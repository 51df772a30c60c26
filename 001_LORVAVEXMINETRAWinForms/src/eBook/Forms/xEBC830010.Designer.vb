Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC830010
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC830010))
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.AdditionalGridControl = New DevExpress.XtraGrid.GridControl()
        Me.AdditionalGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdConfigGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PageNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PageDescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RelationalFieldGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RelationalTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IntegratorTabsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddTabBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditTabBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteTabBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddTabBarButtonItem, Me.EditTabBarButtonItem, Me.DeleteTabBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.IntegratorTabsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.AdditionalGridControl)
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
        Me.LargeImageCollection.Images.SetKeyName(0, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "add_24.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "draw_24.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "delete_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "mail_32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "mailbox_32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_export.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "confg_32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Save Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Security.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "lock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "unlock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Bank 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Books 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Books 3 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Books 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Documents Add.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Documents Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "Documents Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "Search.png")
        '
        'AdditionalGridControl
        '
        Me.AdditionalGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdditionalGridControl.Location = New System.Drawing.Point(0, 0)
        Me.AdditionalGridControl.MainView = Me.AdditionalGridView
        Me.AdditionalGridControl.Name = "AdditionalGridControl"
        Me.AdditionalGridControl.Size = New System.Drawing.Size(782, 404)
        Me.AdditionalGridControl.TabIndex = 6
        Me.AdditionalGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.AdditionalGridView})
        '
        'AdditionalGridView
        '
        Me.AdditionalGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdConfigGridColumn, Me.IdGridColumn, Me.BookGridColumn, Me.PageNameGridColumn, Me.PageDescriptionGridColumn, Me.RelationalFieldGridColumn, Me.RelationalTypeGridColumn})
        Me.AdditionalGridView.GridControl = Me.AdditionalGridControl
        Me.AdditionalGridView.GroupPanelText = "Selecciona la columna por la cual quiere agrupar los registros"
        Me.AdditionalGridView.Name = "AdditionalGridView"
        Me.AdditionalGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdditionalGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdditionalGridView.OptionsBehavior.Editable = False
        Me.AdditionalGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.AdditionalGridView.OptionsView.ShowGroupPanel = False
        '
        'IdConfigGridColumn
        '
        Me.IdConfigGridColumn.Caption = "IdConfig"
        Me.IdConfigGridColumn.FieldName = "IdConfiguracion"
        Me.IdConfigGridColumn.Name = "IdConfigGridColumn"
        Me.IdConfigGridColumn.OptionsColumn.AllowEdit = False
        Me.IdConfigGridColumn.OptionsColumn.AllowFocus = False
        Me.IdConfigGridColumn.OptionsColumn.ReadOnly = True
        Me.IdConfigGridColumn.Visible = True
        Me.IdConfigGridColumn.VisibleIndex = 0
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "num_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.ToolTip = "Id de la configuracion"
        '
        'BookGridColumn
        '
        Me.BookGridColumn.Caption = "Book"
        Me.BookGridColumn.FieldName = "Book"
        Me.BookGridColumn.Name = "BookGridColumn"
        Me.BookGridColumn.OptionsColumn.AllowEdit = False
        Me.BookGridColumn.OptionsColumn.AllowFocus = False
        Me.BookGridColumn.OptionsColumn.ReadOnly = True
        Me.BookGridColumn.ToolTip = "Nombre del book adicional"
        Me.BookGridColumn.Visible = True
        Me.BookGridColumn.VisibleIndex = 1
        '
        'PageNameGridColumn
        '
        Me.PageNameGridColumn.Caption = "Nombre de Pagina"
        Me.PageNameGridColumn.FieldName = "PageName"
        Me.PageNameGridColumn.Name = "PageNameGridColumn"
        Me.PageNameGridColumn.OptionsColumn.AllowEdit = False
        Me.PageNameGridColumn.OptionsColumn.AllowFocus = False
        Me.PageNameGridColumn.OptionsColumn.ReadOnly = True
        Me.PageNameGridColumn.ToolTip = "Nombre de la pestaña para informacion adicional de este book"
        Me.PageNameGridColumn.Visible = True
        Me.PageNameGridColumn.VisibleIndex = 2
        '
        'PageDescriptionGridColumn
        '
        Me.PageDescriptionGridColumn.Caption = "Descripcion"
        Me.PageDescriptionGridColumn.FieldName = "PageDescription"
        Me.PageDescriptionGridColumn.Name = "PageDescriptionGridColumn"
        Me.PageDescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.PageDescriptionGridColumn.OptionsColumn.AllowFocus = False
        Me.PageDescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.PageDescriptionGridColumn.ToolTip = "Descricion de la pestaña"
        Me.PageDescriptionGridColumn.Visible = True
        Me.PageDescriptionGridColumn.VisibleIndex = 3
        '
        'RelationalFieldGridColumn
        '
        Me.RelationalFieldGridColumn.Caption = "Nombre del campo relacional"
        Me.RelationalFieldGridColumn.FieldName = "RelationField"
        Me.RelationalFieldGridColumn.Name = "RelationalFieldGridColumn"
        Me.RelationalFieldGridColumn.OptionsColumn.AllowEdit = False
        Me.RelationalFieldGridColumn.OptionsColumn.AllowFocus = False
        Me.RelationalFieldGridColumn.OptionsColumn.ReadOnly = True
        Me.RelationalFieldGridColumn.ToolTip = "Nombre del campo relacional en el cual se guardara el id del cliente."
        Me.RelationalFieldGridColumn.Visible = True
        Me.RelationalFieldGridColumn.VisibleIndex = 4
        '
        'RelationalTypeGridColumn
        '
        Me.RelationalTypeGridColumn.Caption = "Tipo de Relacion"
        Me.RelationalTypeGridColumn.FieldName = "RelationType"
        Me.RelationalTypeGridColumn.Name = "RelationalTypeGridColumn"
        Me.RelationalTypeGridColumn.OptionsColumn.AllowEdit = False
        Me.RelationalTypeGridColumn.OptionsColumn.AllowFocus = False
        Me.RelationalTypeGridColumn.OptionsColumn.ReadOnly = True
        Me.RelationalTypeGridColumn.Visible = True
        Me.RelationalTypeGridColumn.VisibleIndex = 5
        '
        'IntegratorTabsRibbonPage
        '
        Me.IntegratorTabsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.IntegratorTabsRibbonPage.Name = "IntegratorTabsRibbonPage"
        Me.IntegratorTabsRibbonPage.Text = "Pestañas de Integrador"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddTabBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditTabBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteTabBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'AddTabBarButtonItem
        '
        Me.AddTabBarButtonItem.Caption = "Agregar Pestaña"
        Me.AddTabBarButtonItem.Id = 8
        Me.AddTabBarButtonItem.LargeImageIndex = 20
        Me.AddTabBarButtonItem.Name = "AddTabBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar Pestaña"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agregue una pestaña al integrador actual."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddTabBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditTabBarButtonItem
        '
        Me.EditTabBarButtonItem.Caption = "Editar Pestaña"
        Me.EditTabBarButtonItem.Id = 9
        Me.EditTabBarButtonItem.LargeImageIndex = 22
        Me.EditTabBarButtonItem.Name = "EditTabBarButtonItem"
        ToolTipTitleItem3.Text = "Editar Pestaña"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Edita una pestaña existente"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditTabBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteTabBarButtonItem
        '
        Me.DeleteTabBarButtonItem.Caption = "Borrar Pestaña"
        Me.DeleteTabBarButtonItem.Id = 10
        Me.DeleteTabBarButtonItem.LargeImageIndex = 21
        Me.DeleteTabBarButtonItem.Name = "DeleteTabBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar Pestaña"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Borra la pestaña del integrador seleccionada"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteTabBarButtonItem.SuperTip = SuperToolTip3
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 11
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 24
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem7.Text = "Vista Preliminar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Muestra una vista preliminar antes de la impresion de los datos que se encuentran" &
    " en la lista."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip4
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 12
        Me.ExportExcelBarButtonItem.LargeImageIndex = 23
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem9.Text = "Exportar a Excel"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Exporta la vista actual de las pestañas a una hoja de Excel"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip5
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.LargeImageIndex = 25
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC830010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC830010"
        Me.Text = "CONFIGURACION DE PESTAÑAS DEL INTEGRADOR"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdditionalGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdditionalGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AdditionalGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents AdditionalGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdConfigGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PageNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PageDescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RelationalFieldGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RelationalTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddTabBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents IntegratorTabsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditTabBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteTabBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
