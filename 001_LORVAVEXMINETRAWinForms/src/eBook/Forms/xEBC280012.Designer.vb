Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC280012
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC280012))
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
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SelectBookXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl()
        Me.ButtonsPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AceptarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BookCaptureRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BookCaptureRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UserBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImportExcelBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ModuleBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MonthlyBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VirtualBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.WorkspacesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.InternalBooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.booksExternosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsPanelControl.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.UserBooksBarButtonItem, Me.ImportExcelBooksBarButtonItem, Me.ModuleBooksBarButtonItem, Me.MonthlyBooksBarButtonItem, Me.VirtualBooksBarButtonItem, Me.WorkspacesBarButtonItem, Me.InternalBooksBarButtonItem, Me.ViewAllBarButtonItem, Me.ViewsBarButtonItem, Me.SearchBarButtonItem, Me.ExportExcelBarButtonItem, Me.PrintPreviewBarButtonItem, Me.booksExternosBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 21
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.BookCaptureRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(1086, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SelectBookXtraUserControl1)
        Me.ClientPanel.Controls.Add(Me.ButtonsPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(1086, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SelectBookXtraUserControl1
        '
        Me.SelectBookXtraUserControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectBookXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectBookXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.SelectBookXtraUserControl1.Name = "SelectBookXtraUserControl1"
        Me.SelectBookXtraUserControl1.OriginalDatatable = Nothing
        Me.SelectBookXtraUserControl1.Size = New System.Drawing.Size(786, 380)
        Me.SelectBookXtraUserControl1.TabIndex = 0
        '
        'ButtonsPanelControl
        '
        Me.ButtonsPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.ButtonsPanelControl.Controls.Add(Me.AceptarSimpleButton)
        Me.ButtonsPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanelControl.Location = New System.Drawing.Point(0, 377)
        Me.ButtonsPanelControl.Name = "ButtonsPanelControl"
        Me.ButtonsPanelControl.Size = New System.Drawing.Size(1086, 37)
        Me.ButtonsPanelControl.TabIndex = 1
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.ImageOptions.Image = My.Resources.Resources.Symbol_Restricted_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(1003, 5)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'AceptarSimpleButton
        '
        Me.AceptarSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AceptarSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AceptarSimpleButton.ImageOptions.Image = My.Resources.Resources.Symbol_Check
        Me.AceptarSimpleButton.Location = New System.Drawing.Point(922, 5)
        Me.AceptarSimpleButton.Name = "AceptarSimpleButton"
        Me.AceptarSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AceptarSimpleButton.TabIndex = 0
        Me.AceptarSimpleButton.Text = "Aceptar"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Books Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Books Error.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books Information.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Books Scan Progress.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Books Security.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Books Warning.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Books.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Find.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Symbol Search.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Printer.png")
        '
        'BookCaptureRibbonPage
        '
        Me.BookCaptureRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.BookCaptureRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.BookCaptureRibbonPage.Name = "BookCaptureRibbonPage"
        Me.BookCaptureRibbonPage.Text = "Captura de Books"
        '
        'BookCaptureRibbonPageGroup
        '
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.ViewAllBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.UserBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.ImportExcelBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.ModuleBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.MonthlyBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.VirtualBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.WorkspacesBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.InternalBooksBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.booksExternosBarButtonItem)
        Me.BookCaptureRibbonPageGroup.ItemLinks.Add(Me.ViewsBarButtonItem)
        Me.BookCaptureRibbonPageGroup.Name = "BookCaptureRibbonPageGroup"
        Me.BookCaptureRibbonPageGroup.Text = "Captura de Books"
        '
        'ViewAllBarButtonItem
        '
        Me.ViewAllBarButtonItem.Caption = "Todos"
        Me.ViewAllBarButtonItem.Id = 15
        Me.ViewAllBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ViewAllBarButtonItem.Name = "ViewAllBarButtonItem"
        ToolTipTitleItem1.Text = "Todos"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Muestra todos los books."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Contoso Systems"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ViewAllBarButtonItem.SuperTip = SuperToolTip1
        '
        'UserBooksBarButtonItem
        '
        Me.UserBooksBarButtonItem.Caption = "Books de Usuario"
        Me.UserBooksBarButtonItem.Id = 8
        Me.UserBooksBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.UserBooksBarButtonItem.Name = "UserBooksBarButtonItem"
        ToolTipTitleItem3.Text = "Books de Usuario"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Muestra unicamente los books que fueron creados por el usuario."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Contoso Systems"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.UserBooksBarButtonItem.SuperTip = SuperToolTip2
        '
        'ImportExcelBooksBarButtonItem
        '
        Me.ImportExcelBooksBarButtonItem.Caption = "Books de Imp. de Excel"
        Me.ImportExcelBooksBarButtonItem.Id = 9
        Me.ImportExcelBooksBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.ImportExcelBooksBarButtonItem.Name = "ImportExcelBooksBarButtonItem"
        ToolTipTitleItem5.Text = "Books de Imp. de Excel"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Muestra unicamente los books que se generaron en base a una importación de Exce" &
    "l"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Contoso Systems"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.ImportExcelBooksBarButtonItem.SuperTip = SuperToolTip3
        Me.ImportExcelBooksBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ModuleBooksBarButtonItem
        '
        Me.ModuleBooksBarButtonItem.Caption = "Books de los Módulos"
        Me.ModuleBooksBarButtonItem.Id = 10
        Me.ModuleBooksBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.ModuleBooksBarButtonItem.Name = "ModuleBooksBarButtonItem"
        ToolTipTitleItem7.Text = "Books de los Módulos"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Books que se crearon para el control interno de los módulos."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Contoso Systems"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ModuleBooksBarButtonItem.SuperTip = SuperToolTip4
        Me.ModuleBooksBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'MonthlyBooksBarButtonItem
        '
        Me.MonthlyBooksBarButtonItem.Caption = "Books Mensuales"
        Me.MonthlyBooksBarButtonItem.Id = 11
        Me.MonthlyBooksBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.MonthlyBooksBarButtonItem.Name = "MonthlyBooksBarButtonItem"
        ToolTipTitleItem9.Text = "Books Mensuales"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Books que se crearon con la idea de guardar información mensual."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso Systems"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.MonthlyBooksBarButtonItem.SuperTip = SuperToolTip5
        Me.MonthlyBooksBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'VirtualBooksBarButtonItem
        '
        Me.VirtualBooksBarButtonItem.Caption = "Books Virtuales"
        Me.VirtualBooksBarButtonItem.Id = 12
        Me.VirtualBooksBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.VirtualBooksBarButtonItem.Name = "VirtualBooksBarButtonItem"
        ToolTipTitleItem11.Text = "Books Virtuales"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Books que se crearon de manera virtual para poder visualizar la información de a" &
    "lguna otra tabla."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Contoso Systems"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.VirtualBooksBarButtonItem.SuperTip = SuperToolTip6
        Me.VirtualBooksBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'WorkspacesBarButtonItem
        '
        Me.WorkspacesBarButtonItem.Caption = "Workspace"
        Me.WorkspacesBarButtonItem.Id = 13
        Me.WorkspacesBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.WorkspacesBarButtonItem.Name = "WorkspacesBarButtonItem"
        ToolTipTitleItem13.Text = "Workspace"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Books que se crean con la información de uno o más books, se utilizan en los tab" &
    "leros de control."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Contoso Systems"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.WorkspacesBarButtonItem.SuperTip = SuperToolTip7
        '
        'InternalBooksBarButtonItem
        '
        Me.InternalBooksBarButtonItem.Caption = "Books Internos"
        Me.InternalBooksBarButtonItem.Id = 14
        Me.InternalBooksBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.InternalBooksBarButtonItem.Name = "InternalBooksBarButtonItem"
        ToolTipTitleItem15.Text = "Books Internos"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Books que crea automáticamente el Minetra para uso de forma interna."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Contoso Systems"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.InternalBooksBarButtonItem.SuperTip = SuperToolTip8
        '
        'booksExternosBarButtonItem
        '
        Me.booksExternosBarButtonItem.Caption = "Books Externos"
        Me.booksExternosBarButtonItem.Id = 20
        Me.booksExternosBarButtonItem.ImageOptions.Image = My.Resources.Resources.IconBooksExternos
        Me.booksExternosBarButtonItem.ImageOptions.LargeImage = My.Resources.Resources.IconBooksExternos
        Me.booksExternosBarButtonItem.Name = "booksExternosBarButtonItem"
        ToolTipTitleItem17.Text = "Books Externos"
        ToolTipItem9.Text = "Se muestran los books externos creados en este proyecto."
        ToolTipItem14.Text = "Contoso Systems"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipItem14)
        Me.booksExternosBarButtonItem.SuperTip = SuperToolTip9
        '
        'ViewsBarButtonItem
        '
        Me.ViewsBarButtonItem.Caption = "Vistas"
        Me.ViewsBarButtonItem.Id = 16
        Me.ViewsBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.ViewsBarButtonItem.Name = "ViewsBarButtonItem"
        ToolTipTitleItem18.Text = "Vistas"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Se muestran las vistas creadas en este proyecto."
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "Contoso Systems"
        SuperToolTip10.Items.Add(ToolTipTitleItem18)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        Me.ViewsBarButtonItem.SuperTip = SuperToolTip10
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
        Me.PrintPreviewBarButtonItem.Id = 19
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem20.Text = "Vista Preliminar"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Muestra una vista previa a la impresión de la vista actual de los books."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "Contoso Systems"
        SuperToolTip11.Items.Add(ToolTipTitleItem20)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip11
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 18
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem22.Text = "Exportar a Excel"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Exporta la vista actual a una hoja de Excel"
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "Contoso Systems"
        SuperToolTip12.Items.Add(ToolTipTitleItem22)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip12
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Busqueda"
        Me.SearchBarButtonItem.Id = 17
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem24.Text = "Busqueda"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Habilita el panel para realizar una busqueda entre los registros que se ven."
        ToolTipTitleItem25.LeftIndent = 6
        ToolTipTitleItem25.Text = "Contoso Systems"
        SuperToolTip13.Items.Add(ToolTipTitleItem24)
        SuperToolTip13.Items.Add(ToolTipItem13)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip13
        '
        'xEBC280012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(1086, 579)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC280012.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "xEBC280012"
        Me.Text = "CAPTURA DE BOOKS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsPanelControl.ResumeLayout(False)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SelectBookXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectBookXtraUserControl
    Friend WithEvents ButtonsPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents AceptarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents UserBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BookCaptureRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BookCaptureRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImportExcelBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ModuleBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MonthlyBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents VirtualBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents WorkspacesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InternalBooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ViewAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ViewsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents booksExternosBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
