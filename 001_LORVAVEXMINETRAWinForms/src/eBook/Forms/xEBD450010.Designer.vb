Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD450010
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
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem50 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD450010))
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.viewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExportlBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.DashboardGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DashboardsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XMLSourceGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UpdateByChkGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DashboardTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DashTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SourceRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DashboardsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.viewBarButtonItem, Me.PreviewBarButtonItem, Me.ExportlBarButtonItem, Me.DeleteBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.DashboardGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem37.Text = "Agregar"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Mediante este botón podrá agregar una nueva configuración de un Dashboard."
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "RalleNia"
        SuperToolTip13.Items.Add(ToolTipTitleItem37)
        SuperToolTip13.Items.Add(ToolTipItem37)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem38)
        Me.AddBarButtonItem.SuperTip = SuperToolTip13
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem39.Text = "Editar"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Mediante este botón podrá entrar a editar la configuración del Dashboard que ten" & _
    "ga seleccionado en el grid."
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "RalleNia"
        SuperToolTip14.Items.Add(ToolTipTitleItem39)
        SuperToolTip14.Items.Add(ToolTipItem38)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip14.Items.Add(ToolTipTitleItem40)
        Me.EditBarButtonItem.SuperTip = SuperToolTip14
        '
        'viewBarButtonItem
        '
        Me.viewBarButtonItem.Caption = "Visualizar"
        Me.viewBarButtonItem.Id = 10
        Me.viewBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.viewBarButtonItem.Name = "viewBarButtonItem"
        ToolTipTitleItem41.Text = "Visualizar"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Mediante este botón podrá ejecutar la pantalla donde podrá ver el resultado de l" & _
    "a configuración del Dashboard que tenga seleccionado en el grid."
        ToolTipTitleItem42.LeftIndent = 6
        ToolTipTitleItem42.Text = "RalleNia"
        SuperToolTip15.Items.Add(ToolTipTitleItem41)
        SuperToolTip15.Items.Add(ToolTipItem39)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip15.Items.Add(ToolTipTitleItem42)
        Me.viewBarButtonItem.SuperTip = SuperToolTip15
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista preliminar"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        ToolTipTitleItem43.Text = "Vista Preliminar"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Mediante este botón podrá ver una pantalla con la información de Dashboards previ" & _
    "a a la impresión del documento."
        ToolTipTitleItem44.LeftIndent = 6
        ToolTipTitleItem44.Text = "RalleNia"
        SuperToolTip16.Items.Add(ToolTipTitleItem43)
        SuperToolTip16.Items.Add(ToolTipItem40)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip16.Items.Add(ToolTipTitleItem44)
        Me.PreviewBarButtonItem.SuperTip = SuperToolTip16
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuracion de Dashboards"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 13
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem45.Text = "Borrar"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Borra el Dashboard seleccionado."
        ToolTipTitleItem46.LeftIndent = 6
        ToolTipTitleItem46.Text = "RalleNia"
        SuperToolTip17.Items.Add(ToolTipTitleItem45)
        SuperToolTip17.Items.Add(ToolTipItem41)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip17.Items.Add(ToolTipTitleItem46)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip17
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.viewBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Visualizar"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ExportlBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'ExportlBarButtonItem
        '
        Me.ExportlBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportlBarButtonItem.Id = 12
        Me.ExportlBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ExportlBarButtonItem.Name = "ExportlBarButtonItem"
        ToolTipTitleItem47.Text = "Exportar a Excel"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Mediante este botón podrá exportar a Excel la información que se muestra en el gr" & _
    "id de configuraciones de Dashboards."
        ToolTipTitleItem48.LeftIndent = 6
        ToolTipTitleItem48.Text = "RalleNia"
        SuperToolTip18.Items.Add(ToolTipTitleItem47)
        SuperToolTip18.Items.Add(ToolTipItem42)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem48)
        Me.ExportlBarButtonItem.SuperTip = SuperToolTip18
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 14
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem49.Text = "Buscar"
        ToolTipItem43.LeftIndent = 6
        ToolTipItem43.Text = "Mediante este botón se activará el panel de busqueda avanzada de Dashboards."
        ToolTipTitleItem50.LeftIndent = 6
        ToolTipTitleItem50.Text = "RalleNia"
        SuperToolTip19.Items.Add(ToolTipTitleItem49)
        SuperToolTip19.Items.Add(ToolTipItem43)
        SuperToolTip19.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip19.Items.Add(ToolTipTitleItem50)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip19
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "addDash.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "editDash.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "deleteDash.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Dashboard.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
        '
        'DashboardGridControl
        '
        Me.DashboardGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DashboardGridControl.Location = New System.Drawing.Point(0, 0)
        Me.DashboardGridControl.MainView = Me.DashboardsGridView
        Me.DashboardGridControl.Name = "DashboardGridControl"
        Me.DashboardGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.SourceRepositoryItemLookUpEdit})
        Me.DashboardGridControl.Size = New System.Drawing.Size(786, 418)
        Me.DashboardGridControl.TabIndex = 6
        Me.DashboardGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DashboardsGridView})
        '
        'DashboardsGridView
        '
        Me.DashboardsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.DescriptionGridColumn, Me.XMLSourceGridColumn, Me.UpdateByChkGridColumn, Me.DashboardTypeGridColumn, Me.DashTypeGridColumn})
        Me.DashboardsGridView.GridControl = Me.DashboardGridControl
        Me.DashboardsGridView.GroupCount = 1
        Me.DashboardsGridView.Name = "DashboardsGridView"
        Me.DashboardsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.DashboardsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.DashboardsGridView.OptionsBehavior.Editable = False
        Me.DashboardsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.DashboardsGridView.OptionsView.ShowGroupPanel = False
        Me.DashboardsGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.DashTypeGridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.ToolTip = "Id de la configuracion del Dashboard"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 80
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre del Dashboard"
        Me.NameGridColumn.FieldName = "Name"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.AllowFocus = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.ToolTip = "Nombre del Dashboard"
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        Me.NameGridColumn.Width = 189
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "Description"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.ToolTip = "Descripción general del dashboard"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 2
        Me.DescriptionGridColumn.Width = 316
        '
        'XMLSourceGridColumn
        '
        Me.XMLSourceGridColumn.Caption = "Nombre XML"
        Me.XMLSourceGridColumn.FieldName = "XMLName"
        Me.XMLSourceGridColumn.Name = "XMLSourceGridColumn"
        Me.XMLSourceGridColumn.OptionsColumn.AllowEdit = False
        Me.XMLSourceGridColumn.OptionsColumn.AllowFocus = False
        Me.XMLSourceGridColumn.OptionsColumn.ReadOnly = True
        Me.XMLSourceGridColumn.ToolTip = "Nombre del archivo xml de origen"
        Me.XMLSourceGridColumn.Visible = True
        Me.XMLSourceGridColumn.VisibleIndex = 3
        Me.XMLSourceGridColumn.Width = 168
        '
        'UpdateByChkGridColumn
        '
        Me.UpdateByChkGridColumn.Caption = "Actualiza por el Chk"
        Me.UpdateByChkGridColumn.FieldName = "UpdateByChk"
        Me.UpdateByChkGridColumn.Name = "UpdateByChkGridColumn"
        Me.UpdateByChkGridColumn.OptionsColumn.AllowEdit = False
        Me.UpdateByChkGridColumn.OptionsColumn.ReadOnly = True
        Me.UpdateByChkGridColumn.Visible = True
        Me.UpdateByChkGridColumn.VisibleIndex = 4
        '
        'DashboardTypeGridColumn
        '
        Me.DashboardTypeGridColumn.Caption = "Tipo de Dashboard"
        Me.DashboardTypeGridColumn.FieldName = "DashboardType"
        Me.DashboardTypeGridColumn.Name = "DashboardTypeGridColumn"
        Me.DashboardTypeGridColumn.OptionsColumn.AllowEdit = False
        Me.DashboardTypeGridColumn.OptionsColumn.ReadOnly = True
        '
        'DashTypeGridColumn
        '
        Me.DashTypeGridColumn.Caption = "Tipo"
        Me.DashTypeGridColumn.FieldName = "DashTypeGridColumn"
        Me.DashTypeGridColumn.Name = "DashTypeGridColumn"
        Me.DashTypeGridColumn.OptionsColumn.AllowEdit = False
        Me.DashTypeGridColumn.OptionsColumn.ReadOnly = True
        Me.DashTypeGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.DashTypeGridColumn.Visible = True
        Me.DashTypeGridColumn.VisibleIndex = 5
        '
        'SourceRepositoryItemLookUpEdit
        '
        Me.SourceRepositoryItemLookUpEdit.AutoHeight = False
        Me.SourceRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SourceRepositoryItemLookUpEdit.Name = "SourceRepositoryItemLookUpEdit"
        Me.SourceRepositoryItemLookUpEdit.NullText = ""
        '
        'xEBD450010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBD450010"
        Me.Text = "Configuración de Dashboards"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DashboardsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents viewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportlBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DashboardGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents DashboardsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XMLSourceGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SourceRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UpdateByChkGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DashboardTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DashTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
