Imports DevExpress.Utils
Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC660010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC660010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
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
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.TreeStructsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.TreeStructGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HierarchyTreeRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherConfigurationsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProcessConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VisualizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExporExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeStructsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeStructGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.VisualizarBarButtonItem, Me.DeleteBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExporExcelBarButtonItem, Me.ProcessConfigBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HierarchyTreeRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TreeStructsGridControl)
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
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Data 0 Sitemap.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search-Engines.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Data 0 Configuration.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Data 0 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Search.png")
        '
        'TreeStructsGridControl
        '
        Me.TreeStructsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeStructsGridControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeStructsGridControl.MainView = Me.TreeStructGridView
        Me.TreeStructsGridControl.Name = "TreeStructsGridControl"
        Me.TreeStructsGridControl.Size = New System.Drawing.Size(786, 417)
        Me.TreeStructsGridControl.TabIndex = 6
        Me.TreeStructsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TreeStructGridView})
        '
        'TreeStructGridView
        '
        Me.TreeStructGridView.GridControl = Me.TreeStructsGridControl
        Me.TreeStructGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.TreeStructGridView.Name = "TreeStructGridView"
        Me.TreeStructGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.TreeStructGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.TreeStructGridView.OptionsBehavior.Editable = False
        Me.TreeStructGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Description = "Agregue un arbol a la configuración"
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.LargeImageIndex = 4
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agregue un nuevo arbol jerarquico a la base de datos."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'HierarchyTreeRibbonPage
        '
        Me.HierarchyTreeRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.OtherConfigurationsRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.HierarchyTreeRibbonPage.Name = "HierarchyTreeRibbonPage"
        Me.HierarchyTreeRibbonPage.Text = "Árboles Jerarquicos"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Description = "Edite el arbol jerárquico seleccionado"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 4
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem7.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Edite la configuración del arbol jerarquico seleccionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem7)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem8)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 11
        Me.DeleteBarButtonItem.LargeImageIndex = 7
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem13.Text = "Borrar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Borra la configuración del arbol seleccionada."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip7
        '
        'OtherConfigurationsRibbonPageGroup
        '
        Me.OtherConfigurationsRibbonPageGroup.ItemLinks.Add(Me.ProcessConfigBarButtonItem)
        Me.OtherConfigurationsRibbonPageGroup.ItemLinks.Add(Me.VisualizarBarButtonItem)
        Me.OtherConfigurationsRibbonPageGroup.Name = "OtherConfigurationsRibbonPageGroup"
        Me.OtherConfigurationsRibbonPageGroup.Text = "Otras Configuraciones"
        '
        'ProcessConfigBarButtonItem
        '
        Me.ProcessConfigBarButtonItem.Caption = "Procesos"
        Me.ProcessConfigBarButtonItem.Id = 14
        Me.ProcessConfigBarButtonItem.LargeImageIndex = 6
        Me.ProcessConfigBarButtonItem.Name = "ProcessConfigBarButtonItem"
        ToolTipTitleItem15.Text = "Procesos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Configuración de los procesos relacionados a la configuración del arbol selecciona" &
    "do."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ProcessConfigBarButtonItem.SuperTip = SuperToolTip8
        '
        'VisualizarBarButtonItem
        '
        Me.VisualizarBarButtonItem.Caption = "Visualizar"
        Me.VisualizarBarButtonItem.Description = "Visualiza el arbol jerarquico seleccionado"
        Me.VisualizarBarButtonItem.Id = 10
        Me.VisualizarBarButtonItem.LargeImageIndex = 5
        Me.VisualizarBarButtonItem.Name = "VisualizarBarButtonItem"
        ToolTipTitleItem9.Text = "Visualizar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Visualiza el arbol jerarquico seleccionado"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem9)
        SuperToolTip4.Items.Add(ToolTipItem5)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip4.Items.Add(ToolTipTitleItem10)
        Me.VisualizarBarButtonItem.SuperTip = SuperToolTip4
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExporExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 12
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 11
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem11.Text = "Vista Preliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Vea una vista previa a la impresion de este reporte."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem11)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem12)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip3
        '
        'ExporExcelBarButtonItem
        '
        Me.ExporExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExporExcelBarButtonItem.Id = 13
        Me.ExporExcelBarButtonItem.LargeImageIndex = 10
        Me.ExporExcelBarButtonItem.Name = "ExporExcelBarButtonItem"
        ToolTipTitleItem2.Text = "Exportar a Excel"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem2)
        SuperToolTip5.Items.Add(ToolTipItem4)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem3)
        Me.ExporExcelBarButtonItem.SuperTip = SuperToolTip5
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 16
        Me.SearchBarButtonItem.LargeImageIndex = 12
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC660010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBC660010"
        Me.Text = "CONFIGURACIÓN DE ÁRBOLES JERÁRQUICOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeStructsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeStructGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeStructsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TreeStructGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HierarchyTreeRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents VisualizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExporExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessConfigBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherConfigurationsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
