Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR110014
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR110014))
        Me.ReportDoc = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.ReportRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ReportOptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportWordBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportPDFBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RefreshBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendByMailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        Me.ReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.FilterBarXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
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
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RefreshBarButtonItem, Me.PrintBarButtonItem, Me.ExportExcelBarButtonItem, Me.ExportWordBarButtonItem, Me.SendByMailBarButtonItem, Me.ExportPDFBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ReportRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ReportViewer)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 159)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 389)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'ReportRibbonPage
        '
        Me.ReportRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ReportOptionsRibbonPageGroup})
        Me.ReportRibbonPage.Name = "ReportRibbonPage"
        Me.ReportRibbonPage.Text = "Reporte"
        '
        'ReportOptionsRibbonPageGroup
        '
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.PrintBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.ExportWordBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.ExportPDFBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.RefreshBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.ItemLinks.Add(Me.SendByMailBarButtonItem)
        Me.ReportOptionsRibbonPageGroup.Name = "ReportOptionsRibbonPageGroup"
        Me.ReportOptionsRibbonPageGroup.Text = "Opciones de Reporte"
        '
        'PrintBarButtonItem
        '
        Me.PrintBarButtonItem.Caption = "Imprimir"
        Me.PrintBarButtonItem.Id = 7
        Me.PrintBarButtonItem.ImageOptions.ImageIndex = 5
        Me.PrintBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.PrintBarButtonItem.Name = "PrintBarButtonItem"
        ToolTipTitleItem1.Text = "Imprimir"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Muestra el cuadro de dialogo para seleccionar las opciones de impresión."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.PrintBarButtonItem.SuperTip = SuperToolTip1
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 8
        Me.ExportExcelBarButtonItem.ImageOptions.ImageIndex = 6
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem3.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exporta la vista del reporte actual a un archivo de excel."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip2
        '
        'ExportWordBarButtonItem
        '
        Me.ExportWordBarButtonItem.Caption = "Exportar a Word"
        Me.ExportWordBarButtonItem.Id = 9
        Me.ExportWordBarButtonItem.ImageOptions.ImageIndex = 4
        Me.ExportWordBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.ExportWordBarButtonItem.Name = "ExportWordBarButtonItem"
        '
        'ExportPDFBarButtonItem
        '
        Me.ExportPDFBarButtonItem.Caption = "Exportar a PDF"
        Me.ExportPDFBarButtonItem.Id = 11
        Me.ExportPDFBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ExportPDFBarButtonItem.Name = "ExportPDFBarButtonItem"
        '
        'RefreshBarButtonItem
        '
        Me.RefreshBarButtonItem.Caption = "Actualizar Reporte"
        Me.RefreshBarButtonItem.Id = 6
        Me.RefreshBarButtonItem.ImageOptions.ImageIndex = 3
        Me.RefreshBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.RefreshBarButtonItem.Name = "RefreshBarButtonItem"
        ToolTipTitleItem5.Text = "Actualizar reporte"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Vuelve a mostrar las preguntas del reporte y carga de nuevo los datos correspond" &
    "ientes a los parámetros seleccionados."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.RefreshBarButtonItem.SuperTip = SuperToolTip3
        Me.RefreshBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.OnlyInRuntime
        '
        'SendByMailBarButtonItem
        '
        Me.SendByMailBarButtonItem.Caption = "Enviar X Email"
        Me.SendByMailBarButtonItem.Description = "Envia el reporte por correo electrónico"
        Me.SendByMailBarButtonItem.Id = 10
        Me.SendByMailBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.SendByMailBarButtonItem.Name = "SendByMailBarButtonItem"
        ToolTipTitleItem7.Text = "Enviar Por Correo"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Envie el reporte actual por correo electrónico como un archivo pdf adjunto."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.SendByMailBarButtonItem.SuperTip = SuperToolTip4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "WordIcon.jpg")
        Me.LargeImageCollection.Images.SetKeyName(4, "Email Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "PDF.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "pdf2.jpg")
        '
        'ReportViewer
        '
        Me.ReportViewer.ActiveViewIndex = -1
        Me.ReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReportViewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer.EnableRefresh = False
        Me.ReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer.Name = "ReportViewer"
        Me.ReportViewer.ShowGroupTreeButton = False
        Me.ReportViewer.ShowLogo = False
        Me.ReportViewer.ShowParameterPanelButton = False
        Me.ReportViewer.ShowRefreshButton = False
        Me.ReportViewer.Size = New System.Drawing.Size(782, 331)
        Me.ReportViewer.TabIndex = 0
        Me.ReportViewer.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'FilterBarXtraUserControl1
        '
        Me.FilterBarXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterBarXtraUserControl1.Location = New System.Drawing.Point(0, 130)
        Me.FilterBarXtraUserControl1.Name = "FilterBarXtraUserControl1"
        Me.FilterBarXtraUserControl1.SearchCaption = "Buscar"
        Me.FilterBarXtraUserControl1.Size = New System.Drawing.Size(782, 29)
        Me.FilterBarXtraUserControl1.TabIndex = 5
        '
        'xEBR110014
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Controls.Add(Me.FilterBarXtraUserControl1)
        Me.Name = "xEBR110014"
        Me.Text = "VISOR DE REPORTES DE CRYSTAL REPORTS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.FilterBarXtraUserControl1, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ReportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents RefreshBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReportRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ReportOptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PrintBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportWordBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents SendByMailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportPDFBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl
    Private WithEvents ReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
End Namespace
