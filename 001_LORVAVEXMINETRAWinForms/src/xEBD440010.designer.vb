<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD440010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD440010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.OpcionesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FirmaLoteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HerramientasRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.VistaPreliminarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportToExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BuscarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LoteGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.PendXFirmarGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PendXFirmarGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FiltroTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BotonConfGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LoteGridControl = New DevExpress.XtraGrid.GridControl()
        Me.LoteGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ClaveLoteTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ClaveLoteLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescripcionLoteLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExportToExcelBarButtonGroup = New DevExpress.XtraBars.BarButtonGroup()
        Me.LoteSplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoteGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LoteGroupControl.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.PendXFirmarGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PendXFirmarGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltroTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotonConfGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BotonConfGroupControl.SuspendLayout()
        CType(Me.LoteGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoteGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveLoteTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescripcionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveLoteLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescripcionLoteLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FirmaLoteBarButtonItem, Me.ExportToExcelBarButtonGroup, Me.VistaPreliminarBarButtonItem, Me.ExportToExcelBarButtonItem, Me.BuscarBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1556, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LoteGroupControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(1556, 455)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.OpcionesRibbonPageGroup, Me.HerramientasRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Firmas por Lote"
        '
        'OpcionesRibbonPageGroup
        '
        Me.OpcionesRibbonPageGroup.ItemLinks.Add(Me.FirmaLoteBarButtonItem)
        Me.OpcionesRibbonPageGroup.Name = "OpcionesRibbonPageGroup"
        Me.OpcionesRibbonPageGroup.Text = "Opciones"
        '
        'FirmaLoteBarButtonItem
        '
        Me.FirmaLoteBarButtonItem.Caption = "Firmar Lote"
        Me.FirmaLoteBarButtonItem.Id = 9
        Me.FirmaLoteBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.FirmaLoteBarButtonItem.Name = "FirmaLoteBarButtonItem"
        ToolTipTitleItem7.Text = "Firmar Lote"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite agregarle una firma a los documentos del lote ""Borrador""."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Soluciones Ejemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem7)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.FirmaLoteBarButtonItem.SuperTip = SuperToolTip4
        '
        'HerramientasRibbonPageGroup
        '
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.VistaPreliminarBarButtonItem)
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.ExportToExcelBarButtonItem)
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.BuscarBarButtonItem)
        Me.HerramientasRibbonPageGroup.Name = "HerramientasRibbonPageGroup"
        Me.HerramientasRibbonPageGroup.Text = "Herramientas"
        '
        'VistaPreliminarBarButtonItem
        '
        Me.VistaPreliminarBarButtonItem.Caption = "Vista Preliminar"
        Me.VistaPreliminarBarButtonItem.Id = 12
        Me.VistaPreliminarBarButtonItem.ImageOptions.LargeImageIndex = 17
        Me.VistaPreliminarBarButtonItem.Name = "VistaPreliminarBarButtonItem"
        ToolTipTitleItem1.Text = "Vista Preliminar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Observa una vista preliminar del lote."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Soluciones Ejemplo"
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem1)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        Me.VistaPreliminarBarButtonItem.SuperTip = SuperToolTip2
        '
        'ExportToExcelBarButtonItem
        '
        Me.ExportToExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportToExcelBarButtonItem.Id = 14
        Me.ExportToExcelBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.ExportToExcelBarButtonItem.Name = "ExportToExcelBarButtonItem"
        ToolTipTitleItem3.Text = "Wxportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exporta la vista actual del lote a un archivo de excel."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Soluciones Ejemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem2)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        Me.ExportToExcelBarButtonItem.SuperTip = SuperToolTip3
        '
        'BuscarBarButtonItem
        '
        Me.BuscarBarButtonItem.Caption = "Buscar"
        Me.BuscarBarButtonItem.Id = 16
        Me.BuscarBarButtonItem.ImageOptions.LargeImageIndex = 19
        Me.BuscarBarButtonItem.Name = "BuscarBarButtonItem"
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
        Me.LargeImageCollection.Images.SetKeyName(8, "Mail 2.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Table Row Add.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Table Row View.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Filter.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Table Row Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Documents Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Contact Edit.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "Contact Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "Contact Restricted.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "Calendarizar_Seguimiento.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "Historial_Seguimiento.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "Registrar_Llamada.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "Contact Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "Symbol Collapse.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "Symbol Check 2.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "Symbol Restricted 2.png")
        Me.LargeImageCollection.Images.SetKeyName(31, "Symbol Expand.png")
        Me.LargeImageCollection.Images.SetKeyName(32, "SymbolRCollapse.png")
        Me.LargeImageCollection.Images.SetKeyName(33, "SymbolLCollapse.png")
        '
        'LoteGroupControl
        '
        Me.LoteGroupControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoteGroupControl.Controls.Add(Me.LayoutControl2)
        Me.LoteGroupControl.Location = New System.Drawing.Point(3, 3)
        Me.LoteGroupControl.Name = "LoteGroupControl"
        Me.LoteGroupControl.Size = New System.Drawing.Size(1550, 454)
        Me.LoteGroupControl.TabIndex = 8
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.PendXFirmarGridControl)
        Me.LayoutControl2.Controls.Add(Me.FiltroTextEdit)
        Me.LayoutControl2.Controls.Add(Me.BotonConfGroupControl)
        Me.LayoutControl2.Controls.Add(Me.LoteGridControl)
        Me.LayoutControl2.Controls.Add(Me.ClaveLoteTextEdit)
        Me.LayoutControl2.Controls.Add(Me.DescripcionTextEdit)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 20)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(397, 112, 950, 948)
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(1546, 432)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'PendXFirmarGridControl
        '
        Me.PendXFirmarGridControl.Location = New System.Drawing.Point(12, 123)
        Me.PendXFirmarGridControl.MainView = Me.PendXFirmarGridView
        Me.PendXFirmarGridControl.Name = "PendXFirmarGridControl"
        Me.PendXFirmarGridControl.Size = New System.Drawing.Size(720, 297)
        Me.PendXFirmarGridControl.TabIndex = 13
        Me.PendXFirmarGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PendXFirmarGridView})
        '
        'PendXFirmarGridView
        '
        Me.PendXFirmarGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.PendXFirmarGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.PendXFirmarGridView.GridControl = Me.PendXFirmarGridControl
        Me.PendXFirmarGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.PendXFirmarGridView.Name = "PendXFirmarGridView"
        Me.PendXFirmarGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.PendXFirmarGridView.OptionsBehavior.Editable = False
        Me.PendXFirmarGridView.OptionsClipboard.AllowHtmlFormat = DevExpress.Utils.DefaultBoolean.[True]
        Me.PendXFirmarGridView.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.PlainText
        Me.PendXFirmarGridView.OptionsClipboard.CopyCollapsedData = DevExpress.Utils.DefaultBoolean.[True]
        Me.PendXFirmarGridView.OptionsClipboard.PasteMode = DevExpress.Export.PasteMode.Append
        Me.PendXFirmarGridView.OptionsMenu.ShowConditionalFormattingItem = True
        Me.PendXFirmarGridView.OptionsSelection.MultiSelect = True
        Me.PendXFirmarGridView.OptionsView.ColumnAutoWidth = False
        Me.PendXFirmarGridView.OptionsView.EnableAppearanceOddRow = True
        Me.PendXFirmarGridView.OptionsView.ShowFooter = True
        Me.PendXFirmarGridView.OptionsView.ShowViewCaption = True
        '
        'FiltroTextEdit
        '
        Me.FiltroTextEdit.Location = New System.Drawing.Point(97, 36)
        Me.FiltroTextEdit.MenuManager = Me.RibbonControl
        Me.FiltroTextEdit.Name = "FiltroTextEdit"
        Me.FiltroTextEdit.Size = New System.Drawing.Size(78, 20)
        Me.FiltroTextEdit.StyleController = Me.LayoutControl2
        Me.FiltroTextEdit.TabIndex = 11
        '
        'BotonConfGroupControl
        '
        Me.BotonConfGroupControl.Controls.Add(Me.SimpleButton4)
        Me.BotonConfGroupControl.Controls.Add(Me.SimpleButton3)
        Me.BotonConfGroupControl.Controls.Add(Me.SimpleButton2)
        Me.BotonConfGroupControl.Controls.Add(Me.SimpleButton1)
        Me.BotonConfGroupControl.Location = New System.Drawing.Point(736, 123)
        Me.BotonConfGroupControl.Name = "BotonConfGroupControl"
        Me.BotonConfGroupControl.Size = New System.Drawing.Size(77, 297)
        Me.BotonConfGroupControl.TabIndex = 10
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SimpleButton4.ImageOptions.ImageIndex = 32
        Me.SimpleButton4.ImageOptions.ImageList = Me.LargeImageCollection
        Me.SimpleButton4.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton4.Location = New System.Drawing.Point(16, 23)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem5.Text = "Agregar Elemento"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permite agregar al borrador el elemento seleccionado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Soluciones Ejemplo"
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        SuperToolTip1.Items.Add(ToolTipItem3)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        Me.SimpleButton4.SuperTip = SuperToolTip1
        Me.SimpleButton4.TabIndex = 3
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SimpleButton3.ImageOptions.ImageIndex = 28
        Me.SimpleButton3.ImageOptions.ImageList = Me.LargeImageCollection
        Me.SimpleButton3.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton3.Location = New System.Drawing.Point(16, 191)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem9.Text = "Remover Todo"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Permite remover todos los elementos  del ""Borrador""."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Soluciones Ejemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem8)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SimpleButton3.SuperTip = SuperToolTip5
        Me.SimpleButton3.TabIndex = 2
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SimpleButton2.ImageOptions.ImageIndex = 33
        Me.SimpleButton2.ImageOptions.ImageList = Me.LargeImageCollection
        Me.SimpleButton2.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton2.Location = New System.Drawing.Point(16, 142)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem11.Text = "Remover Elemento"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Permite remover el registro seleccionado en el ""Borrador""."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Soluciones Ejemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem9)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.SimpleButton2.SuperTip = SuperToolTip6
        Me.SimpleButton2.TabIndex = 1
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.SimpleButton1.ImageOptions.ImageIndex = 31
        Me.SimpleButton1.ImageOptions.ImageList = Me.LargeImageCollection
        Me.SimpleButton1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(16, 72)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(47, 43)
        ToolTipTitleItem13.Text = "Agregar Todo"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Permite agregar al borrador todos los elementos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Soluciones Ejemplo"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem10)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SimpleButton1.SuperTip = SuperToolTip7
        Me.SimpleButton1.TabIndex = 0
        '
        'LoteGridControl
        '
        Me.LoteGridControl.Location = New System.Drawing.Point(817, 123)
        Me.LoteGridControl.MainView = Me.LoteGridView
        Me.LoteGridControl.Name = "LoteGridControl"
        Me.LoteGridControl.Size = New System.Drawing.Size(717, 297)
        Me.LoteGridControl.TabIndex = 4
        Me.LoteGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.LoteGridView})
        '
        'LoteGridView
        '
        Me.LoteGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.LoteGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.LoteGridView.GridControl = Me.LoteGridControl
        Me.LoteGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.LoteGridView.Name = "LoteGridView"
        Me.LoteGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.LoteGridView.OptionsBehavior.Editable = False
        Me.LoteGridView.OptionsClipboard.AllowHtmlFormat = DevExpress.Utils.DefaultBoolean.[True]
        Me.LoteGridView.OptionsClipboard.ClipboardMode = DevExpress.Export.ClipboardMode.PlainText
        Me.LoteGridView.OptionsClipboard.CopyCollapsedData = DevExpress.Utils.DefaultBoolean.[True]
        Me.LoteGridView.OptionsClipboard.PasteMode = DevExpress.Export.PasteMode.Append
        Me.LoteGridView.OptionsMenu.ShowConditionalFormattingItem = True
        Me.LoteGridView.OptionsSelection.MultiSelect = True
        Me.LoteGridView.OptionsView.ColumnAutoWidth = False
        Me.LoteGridView.OptionsView.EnableAppearanceOddRow = True
        Me.LoteGridView.OptionsView.ShowFooter = True
        Me.LoteGridView.OptionsView.ShowViewCaption = True
        '
        'ClaveLoteTextEdit
        '
        Me.ClaveLoteTextEdit.Enabled = False
        Me.ClaveLoteTextEdit.Location = New System.Drawing.Point(97, 12)
        Me.ClaveLoteTextEdit.MenuManager = Me.RibbonControl
        Me.ClaveLoteTextEdit.Name = "ClaveLoteTextEdit"
        Me.ClaveLoteTextEdit.Size = New System.Drawing.Size(148, 20)
        Me.ClaveLoteTextEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem15.Text = "Clave Lote"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Permite establecer una ""Clave"" que permitirá identificar al lote."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Soluciones Ejemplo"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem11)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ClaveLoteTextEdit.SuperTip = SuperToolTip8
        Me.ClaveLoteTextEdit.TabIndex = 0
        '
        'DescripcionTextEdit
        '
        Me.DescripcionTextEdit.Location = New System.Drawing.Point(97, 60)
        Me.DescripcionTextEdit.Name = "DescripcionTextEdit"
        Me.DescripcionTextEdit.Properties.MaxLength = 100
        Me.DescripcionTextEdit.Size = New System.Drawing.Size(295, 48)
        Me.DescripcionTextEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem17.Text = "Descripción Lote"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Establece una descripción corta del lote."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Soluciones Ejemplo"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem12)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.DescripcionTextEdit.SuperTip = SuperToolTip9
        Me.DescripcionTextEdit.TabIndex = 9
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem4, Me.ClaveLoteLayoutControlItem, Me.EmptySpaceItem2, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.EmptySpaceItem5, Me.LayoutControlItem4, Me.DescripcionLoteLayoutControlItem, Me.EmptySpaceItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1546, 432)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(384, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(555, 100)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'ClaveLoteLayoutControlItem
        '
        Me.ClaveLoteLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ClaveLoteLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ClaveLoteLayoutControlItem.Control = Me.ClaveLoteTextEdit
        Me.ClaveLoteLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ClaveLoteLayoutControlItem.Name = "ClaveLoteLayoutControlItem"
        Me.ClaveLoteLayoutControlItem.Size = New System.Drawing.Size(237, 24)
        Me.ClaveLoteLayoutControlItem.Text = "Clave Lote:"
        Me.ClaveLoteLayoutControlItem.TextSize = New System.Drawing.Size(82, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 100)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(1526, 11)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LoteGridControl
        Me.LayoutControlItem2.Location = New System.Drawing.Point(805, 111)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(721, 301)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.BotonConfGroupControl
        Me.LayoutControlItem3.Location = New System.Drawing.Point(724, 111)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(81, 301)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(939, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(587, 100)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(237, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(147, 48)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.FiltroTextEdit
        Me.LayoutControlItem4.Enabled = False
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(167, 24)
        Me.LayoutControlItem4.Text = "Folio Lote:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(82, 13)
        '
        'DescripcionLoteLayoutControlItem
        '
        Me.DescripcionLoteLayoutControlItem.Control = Me.DescripcionTextEdit
        Me.DescripcionLoteLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.DescripcionLoteLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.DescripcionLoteLayoutControlItem.Name = "DescripcionLoteLayoutControlItem"
        Me.DescripcionLoteLayoutControlItem.Size = New System.Drawing.Size(384, 52)
        Me.DescripcionLoteLayoutControlItem.Text = "Descripción Lote:"
        Me.DescripcionLoteLayoutControlItem.TextSize = New System.Drawing.Size(82, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(167, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(70, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PendXFirmarGridControl
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 111)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(724, 301)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'ExportToExcelBarButtonGroup
        '
        Me.ExportToExcelBarButtonGroup.Caption = "Exportar a Excel"
        Me.ExportToExcelBarButtonGroup.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.ExportToExcelBarButtonGroup.Id = 11
        Me.ExportToExcelBarButtonGroup.ImageOptions.DisabledLargeImageIndex = 6
        Me.ExportToExcelBarButtonGroup.Name = "ExportToExcelBarButtonGroup"
        '
        'LoteSplashScreenManager
        '
        Me.LoteSplashScreenManager.ClosingDelay = 500
        '
        'xEBD440010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1556, 616)
        Me.Name = "xEBD440010"
        Me.Text = "xEBD440010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoteGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LoteGroupControl.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.PendXFirmarGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PendXFirmarGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltroTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotonConfGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BotonConfGroupControl.ResumeLayout(False)
        CType(Me.LoteGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoteGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveLoteTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescripcionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveLoteLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescripcionLoteLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents OpcionesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FirmaLoteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HerramientasRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LoteGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents LoteGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LoteGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ClaveLoteTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ClaveLoteLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BotonConfGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ExportToExcelBarButtonGroup As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents VistaPreliminarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportToExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FiltroTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescripcionTextEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents DescripcionLoteLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PendXFirmarGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PendXFirmarGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BuscarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LoteSplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
