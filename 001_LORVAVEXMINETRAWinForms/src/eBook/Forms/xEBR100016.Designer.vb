Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBR100016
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR100016))
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.ReportGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ReportGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ReportRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ReporteRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FormattedExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RefreshBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.QuickSearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendReportByEmailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelSinFormatoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.searchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FilterBarXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.FormattedExcelBarButtonItem, Me.RefreshBarButtonItem, Me.QuickSearchBarButtonItem, Me.SendReportByEmailBarButtonItem, Me.searchBarButtonItem, Me.ExcelSinFormatoBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ReportRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ReportGridControl)
        Me.ClientPanel.Controls.Add(Me.FilterBarXtraUserControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "Printer Search.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(5, "ExcelIcon64.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(6, "Report Refresh.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(7, "Report Search.png")
        '
        'ReportGridControl
        '
        Me.ReportGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportGridControl.Location = New System.Drawing.Point(0, 29)
        Me.ReportGridControl.MainView = Me.ReportGridView
        Me.ReportGridControl.Name = "ReportGridControl"
        Me.ReportGridControl.Size = New System.Drawing.Size(788, 389)
        Me.ReportGridControl.TabIndex = 6
        Me.ReportGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ReportGridView})
        '
        'ReportGridView
        '
        Me.ReportGridView.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportGridView.Appearance.HeaderPanel.Options.UseFont = True
        Me.ReportGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.ReportGridView.GridControl = Me.ReportGridControl
        Me.ReportGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.ReportGridView.Name = "ReportGridView"
        Me.ReportGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ReportGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ReportGridView.OptionsBehavior.Editable = False
        Me.ReportGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ReportGridView.OptionsView.BestFitMaxRowCount = 100
        Me.ReportGridView.OptionsView.ColumnAutoWidth = False
        Me.ReportGridView.OptionsView.ShowFooter = True
        Me.ReportGridView.OptionsView.ShowViewCaption = False
        '
        'ReportRibbonPage
        '
        Me.ReportRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ReporteRibbonPageGroup, Me.RibbonPageGroup1})
        Me.ReportRibbonPage.Name = "ReportRibbonPage"
        Me.ReportRibbonPage.Text = "Reporte"
        '
        'ReporteRibbonPageGroup
        '
        Me.ReporteRibbonPageGroup.ItemLinks.Add(Me.FormattedExcelBarButtonItem)
        Me.ReporteRibbonPageGroup.ItemLinks.Add(Me.RefreshBarButtonItem)
        Me.ReporteRibbonPageGroup.ItemLinks.Add(Me.QuickSearchBarButtonItem)
        Me.ReporteRibbonPageGroup.ItemLinks.Add(Me.SendReportByEmailBarButtonItem)
        Me.ReporteRibbonPageGroup.Name = "ReporteRibbonPageGroup"
        Me.ReporteRibbonPageGroup.Text = "Reporte"
        '
        'FormattedExcelBarButtonItem
        '
        Me.FormattedExcelBarButtonItem.Caption = "Excel Formateado"
        Me.FormattedExcelBarButtonItem.Id = 8
        Me.FormattedExcelBarButtonItem.ImageIndexDisabled = 4
        Me.FormattedExcelBarButtonItem.ImageOptions.DisabledImageIndex = 4
        Me.FormattedExcelBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.FormattedExcelBarButtonItem.Name = "FormattedExcelBarButtonItem"
        ToolTipTitleItem1.Text = "Excel Formateado"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Abre el archivo de excel formateado que ha relacionado a los datos de este repor" &
    "te."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Northwind Systems"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.FormattedExcelBarButtonItem.SuperTip = SuperToolTip1
        '
        'RefreshBarButtonItem
        '
        Me.RefreshBarButtonItem.Caption = "Actualizar Reporte"
        Me.RefreshBarButtonItem.Id = 9
        Me.RefreshBarButtonItem.ImageOptions.ImageIndex = 5
        Me.RefreshBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.RefreshBarButtonItem.Name = "RefreshBarButtonItem"
        ToolTipTitleItem3.Text = "Actualizar reporte"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Vuelve a preguntar los parametros del reporte y actualiza los datos."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Northwind Systems"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.RefreshBarButtonItem.SuperTip = SuperToolTip2
        Me.RefreshBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'QuickSearchBarButtonItem
        '
        Me.QuickSearchBarButtonItem.Caption = "Busqueda Rapida"
        Me.QuickSearchBarButtonItem.Description = "Habilita el renglon de busqueda rapida en el reporte"
        Me.QuickSearchBarButtonItem.Id = 10
        Me.QuickSearchBarButtonItem.ImageOptions.ImageIndex = 6
        Me.QuickSearchBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.QuickSearchBarButtonItem.Name = "QuickSearchBarButtonItem"
        ToolTipTitleItem5.Text = "Habilitar Busqueda Rapida"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Habilita el renglon de busqueda rapida en el grid del reporte. Mediante este gri" &
    "d usted puede filtrar y buscar la informacion de forma rapida."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Northwind Systems"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.QuickSearchBarButtonItem.SuperTip = SuperToolTip3
        '
        'SendReportByEmailBarButtonItem
        '
        Me.SendReportByEmailBarButtonItem.Caption = "Enviar X Email"
        Me.SendReportByEmailBarButtonItem.Description = "Envia la vista actual del reporte por correo electrónico."
        Me.SendReportByEmailBarButtonItem.Id = 11
        Me.SendReportByEmailBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.SendReportByEmailBarButtonItem.Name = "SendReportByEmailBarButtonItem"
        ToolTipTitleItem7.Text = "Enviar Por Correo"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Envíe la vista actual del reporte por correo electrónico."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Northwind Systems"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.SendReportByEmailBarButtonItem.SuperTip = SuperToolTip4
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExcelSinFormatoBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.searchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista preliminar"
        Me.PrintPreviewBarButtonItem.Id = 6
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem9.Text = "Vista Preliminar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Genera una vista preliminar del formato listo para impresion."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Northwind Systems"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip5
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 7
        Me.ExportExcelBarButtonItem.ImageOptions.ImageIndex = 4
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem11.Text = "Exportar a Excel"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Exporta los datos y vista conenidos en este reporte a un archivo de excel."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Northwind Systems"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip6
        '
        'ExcelSinFormatoBarButtonItem
        '
        Me.ExcelSinFormatoBarButtonItem.Caption = "Excel sin Formato"
        Me.ExcelSinFormatoBarButtonItem.Id = 13
        Me.ExcelSinFormatoBarButtonItem.ImageOptions.LargeImageIndex = 9
        Me.ExcelSinFormatoBarButtonItem.Name = "ExcelSinFormatoBarButtonItem"
        '
        'searchBarButtonItem
        '
        Me.searchBarButtonItem.Caption = "Buscar"
        Me.searchBarButtonItem.Id = 12
        Me.searchBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.searchBarButtonItem.Name = "searchBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Report Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Report Search.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Email Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "SpreadSheet.png")
        '
        'FilterBarXtraUserControl1
        '
        Me.FilterBarXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterBarXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.FilterBarXtraUserControl1.Name = "FilterBarXtraUserControl1"
        Me.FilterBarXtraUserControl1.SearchCaption = "Buscar"
        Me.FilterBarXtraUserControl1.Size = New System.Drawing.Size(788, 29)
        Me.FilterBarXtraUserControl1.TabIndex = 7
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'xEBR100016
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 579)
        Me.Name = "xEBR100016"
        Me.Text = "VISOR DE REPORTES BÁSICOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReportGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ReportGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReportRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ReporteRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FormattedExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RefreshBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents QuickSearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SendReportByEmailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents searchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExcelSinFormatoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
