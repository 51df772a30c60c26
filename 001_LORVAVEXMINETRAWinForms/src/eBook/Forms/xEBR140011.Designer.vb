Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR140011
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
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR140011))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NuevoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopiarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BorrarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VisualizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReportDesignBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PublishFormatosRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PublishDxReportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CrystalBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ReportGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ReportGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NuevoBarButtonItem, Me.EditBarButtonItem, Me.CopiarBarButtonItem, Me.BorrarBarButtonItem, Me.VisualizarBarButtonItem, Me.CrystalBarButtonItem, Me.ExcelBarButtonItem, Me.ReportDesignBarButtonItem, Me.PublishDxReportBarButtonItem, Me.SearchBarButtonItem, Me.PreviewBarButtonItem, Me.BarButtonItem2})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ReportGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.PublishFormatosRibbonPageGroup, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Seleccion de Reportes"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NuevoBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CopiarBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BorrarBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.VisualizarBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ReportDesignBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Reporteador Minetra"
        '
        'NuevoBarButtonItem
        '
        Me.NuevoBarButtonItem.Caption = "Nuevo"
        Me.NuevoBarButtonItem.Id = 8
        Me.NuevoBarButtonItem.LargeImageIndex = 1
        Me.NuevoBarButtonItem.Name = "NuevoBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 3
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'CopiarBarButtonItem
        '
        Me.CopiarBarButtonItem.Caption = "Copiar"
        Me.CopiarBarButtonItem.Id = 10
        Me.CopiarBarButtonItem.LargeImageIndex = 7
        Me.CopiarBarButtonItem.Name = "CopiarBarButtonItem"
        '
        'BorrarBarButtonItem
        '
        Me.BorrarBarButtonItem.Caption = "Borrar"
        Me.BorrarBarButtonItem.Id = 11
        Me.BorrarBarButtonItem.LargeImageIndex = 6
        Me.BorrarBarButtonItem.Name = "BorrarBarButtonItem"
        '
        'VisualizarBarButtonItem
        '
        Me.VisualizarBarButtonItem.Caption = "Visualizar"
        Me.VisualizarBarButtonItem.Id = 12
        Me.VisualizarBarButtonItem.LargeImageIndex = 4
        Me.VisualizarBarButtonItem.Name = "VisualizarBarButtonItem"
        '
        'ReportDesignBarButtonItem
        '
        Me.ReportDesignBarButtonItem.Caption = "Diseñador de Formatos"
        Me.ReportDesignBarButtonItem.Id = 15
        Me.ReportDesignBarButtonItem.LargeImageIndex = 10
        Me.ReportDesignBarButtonItem.Name = "ReportDesignBarButtonItem"
        ToolTipTitleItem7.Text = "Diseñador de Formatos"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Permite abrir el diseñador basico de plantillas para reportes en la cual puede di" & _
    "señar el formato del reporte."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Contoso Labs"
        SuperToolTip3.Items.Add(ToolTipTitleItem7)
        SuperToolTip3.Items.Add(ToolTipItem19)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem8)
        Me.ReportDesignBarButtonItem.SuperTip = SuperToolTip3
        '
        'PublishFormatosRibbonPageGroup
        '
        Me.PublishFormatosRibbonPageGroup.ItemLinks.Add(Me.PublishDxReportBarButtonItem)
        Me.PublishFormatosRibbonPageGroup.ItemLinks.Add(Me.CrystalBarButtonItem)
        Me.PublishFormatosRibbonPageGroup.ItemLinks.Add(Me.ExcelBarButtonItem)
        Me.PublishFormatosRibbonPageGroup.Name = "PublishFormatosRibbonPageGroup"
        Me.PublishFormatosRibbonPageGroup.Text = "Publicar Formatos"
        '
        'PublishDxReportBarButtonItem
        '
        Me.PublishDxReportBarButtonItem.Caption = "Publicar Formato Dx"
        Me.PublishDxReportBarButtonItem.Id = 16
        Me.PublishDxReportBarButtonItem.LargeImageIndex = 11
        Me.PublishDxReportBarButtonItem.Name = "PublishDxReportBarButtonItem"
        ToolTipTitleItem9.Text = "Publica Formato Dx"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Publica al reporte un formato de archivo creado con el diseñador de formatos Dx"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso Labs"
        SuperToolTip4.Items.Add(ToolTipTitleItem9)
        SuperToolTip4.Items.Add(ToolTipItem20)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem10)
        Me.PublishDxReportBarButtonItem.SuperTip = SuperToolTip4
        '
        'CrystalBarButtonItem
        '
        Me.CrystalBarButtonItem.Caption = "Publicar Crystal Reports"
        Me.CrystalBarButtonItem.Id = 13
        Me.CrystalBarButtonItem.LargeImageIndex = 0
        Me.CrystalBarButtonItem.Name = "CrystalBarButtonItem"
        '
        'ExcelBarButtonItem
        '
        Me.ExcelBarButtonItem.Caption = "Publicar Excel Formateado"
        Me.ExcelBarButtonItem.Id = 14
        Me.ExcelBarButtonItem.LargeImageIndex = 8
        Me.ExcelBarButtonItem.Name = "ExcelBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarButtonItem2)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 18
        Me.PreviewBarButtonItem.LargeImageIndex = 15
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Exportar a Excel"
        Me.BarButtonItem2.Id = 19
        Me.BarButtonItem2.LargeImageIndex = 13
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Busqueda"
        Me.SearchBarButtonItem.Id = 17
        Me.SearchBarButtonItem.LargeImageIndex = 12
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem11.Text = "Busqueda"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Habilita el panel de busqueda de reportes."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Contoso Labs"
        SuperToolTip5.Items.Add(ToolTipTitleItem11)
        SuperToolTip5.Items.Add(ToolTipItem21)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem12)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip5
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "crystal_reports_11_developer.jpg")
        Me.LargeImageCollection.Images.SetKeyName(1, "1360909787_document.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "1360909809_custom-reports.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1360909817_TextDocument.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1360909938_old-edit-find.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1360909980_Excel_alt_1.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "images.jpg")
        Me.LargeImageCollection.Images.SetKeyName(7, "1360910272_editcopy.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "logoDevExpress.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "images.jpg")
        Me.LargeImageCollection.Images.SetKeyName(11, "images (1).jpg")
        Me.LargeImageCollection.Images.SetKeyName(12, "Symbol Search.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Printer.png")
        '
        'ReportGridControl
        '
        Me.ReportGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ReportGridControl.MainView = Me.ReportGridView
        Me.ReportGridControl.MenuManager = Me.RibbonControl
        Me.ReportGridControl.Name = "ReportGridControl"
        Me.ReportGridControl.Size = New System.Drawing.Size(788, 417)
        Me.ReportGridControl.TabIndex = 0
        Me.ReportGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ReportGridView})
        '
        'ReportGridView
        '
        Me.ReportGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ReportGridView.GridControl = Me.ReportGridControl
        Me.ReportGridView.Name = "ReportGridView"
        Me.ReportGridView.OptionsBehavior.Editable = False
        Me.ReportGridView.OptionsBehavior.ReadOnly = True
        Me.ReportGridView.OptionsNavigation.AutoFocusNewRow = True
        Me.ReportGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'xEBR140011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 579)
        Me.Name = "xEBR140011"
        Me.Text = "Seleccion de Reporte"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NuevoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopiarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BorrarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents VisualizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CrystalBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ReportGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ReportGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReportDesignBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PublishDxReportBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PublishFormatosRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
