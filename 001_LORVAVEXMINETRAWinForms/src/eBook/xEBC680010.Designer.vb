Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC680010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC680010))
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
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.AllowDeleteCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BookTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TitleTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AllowExportExcelCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowNewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowPrintPreviewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowEditCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowMoveCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TitleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.CodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TreeConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FieldsLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.MoveDownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MoveUpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.BookFieldsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.SelectedFieldsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.UnselectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.AccountCaracterNumberSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.AccountCaracterNumberLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowMoveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldsLayoutControl.SuspendLayout()
        CType(Me.BookFieldsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectedFieldsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountCaracterNumberSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountCaracterNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        'RibbonControl.ExpandCollapseItem
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TreeConfigRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(794, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.FieldsLayoutControl)
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(794, 436)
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
        Me.LargeImageCollection.Images.SetKeyName(6, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Document 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Document 2 Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Security Security.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Save.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.AccountCaracterNumberSpinEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowDeleteCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.CodeTextEdit)
        Me.LayoutControl1.Controls.Add(Me.BookTextEdit)
        Me.LayoutControl1.Controls.Add(Me.TitleTextEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowExportExcelCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowNewCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowPrintPreviewCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowEditCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowMoveCheckEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(794, 229)
        Me.LayoutControl1.TabIndex = 8
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'AllowDeleteCheckEdit
        '
        Me.AllowDeleteCheckEdit.Location = New System.Drawing.Point(193, 198)
        Me.AllowDeleteCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowDeleteCheckEdit.Name = "AllowDeleteCheckEdit"
        Me.AllowDeleteCheckEdit.Properties.Caption = "Permitir borrar"
        Me.AllowDeleteCheckEdit.Size = New System.Drawing.Size(199, 19)
        Me.AllowDeleteCheckEdit.StyleController = Me.LayoutControl1
        Me.AllowDeleteCheckEdit.TabIndex = 8
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(364, 36)
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.ReadOnly = True
        Me.CodeTextEdit.Size = New System.Drawing.Size(247, 20)
        Me.CodeTextEdit.StyleController = Me.LayoutControl1
        Me.CodeTextEdit.TabIndex = 7
        '
        'BookTextEdit
        '
        Me.BookTextEdit.Location = New System.Drawing.Point(364, 12)
        Me.BookTextEdit.Name = "BookTextEdit"
        Me.BookTextEdit.Properties.MaxLength = 50
        Me.BookTextEdit.Properties.ReadOnly = True
        Me.BookTextEdit.Size = New System.Drawing.Size(247, 20)
        Me.BookTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Book"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Nombre del book seleccionado para presentar la vista jerarquica tipo organigrama."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BookTextEdit.SuperTip = SuperToolTip1
        Me.BookTextEdit.TabIndex = 6
        '
        'TitleTextEdit
        '
        Me.TitleTextEdit.Location = New System.Drawing.Point(364, 60)
        Me.TitleTextEdit.Name = "TitleTextEdit"
        Me.TitleTextEdit.Properties.MaxLength = 50
        Me.TitleTextEdit.Size = New System.Drawing.Size(247, 20)
        Me.TitleTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Titulo"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica el titulo que desea darle a su vista tipo jerarquica."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.TitleTextEdit.SuperTip = SuperToolTip2
        Me.TitleTextEdit.TabIndex = 5
        '
        'AllowExportExcelCheckEdit
        '
        Me.AllowExportExcelCheckEdit.Location = New System.Drawing.Point(396, 198)
        Me.AllowExportExcelCheckEdit.Name = "AllowExportExcelCheckEdit"
        Me.AllowExportExcelCheckEdit.Properties.Caption = "Permitir exportar a Excel"
        Me.AllowExportExcelCheckEdit.Size = New System.Drawing.Size(215, 19)
        Me.AllowExportExcelCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Permitir exportar a Excel"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Con esta opcion se agrega un boton para que el usuario tenga la posibilidad de ex" & _
    "portar los datos de la vista jerarquica a un archivo de Excel."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.AllowExportExcelCheckEdit.SuperTip = SuperToolTip3
        Me.AllowExportExcelCheckEdit.TabIndex = 4
        '
        'AllowNewCheckEdit
        '
        Me.AllowNewCheckEdit.Location = New System.Drawing.Point(193, 152)
        Me.AllowNewCheckEdit.Name = "AllowNewCheckEdit"
        Me.AllowNewCheckEdit.Properties.Caption = "Permitir nuevos"
        Me.AllowNewCheckEdit.Size = New System.Drawing.Size(199, 19)
        Me.AllowNewCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Permitir nuevos"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Con esta opcion se le mostrara un boton para poder agregar nuevos registros a la " & _
    "vista jerarquica. Le da un acceso rapido para poder agregar un nuevo registro al" & _
    " book."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.AllowNewCheckEdit.SuperTip = SuperToolTip4
        Me.AllowNewCheckEdit.TabIndex = 0
        '
        'AllowPrintPreviewCheckEdit
        '
        Me.AllowPrintPreviewCheckEdit.Location = New System.Drawing.Point(396, 175)
        Me.AllowPrintPreviewCheckEdit.Name = "AllowPrintPreviewCheckEdit"
        Me.AllowPrintPreviewCheckEdit.Properties.Caption = "Permitir ver vista preeliminar"
        Me.AllowPrintPreviewCheckEdit.Size = New System.Drawing.Size(215, 19)
        Me.AllowPrintPreviewCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem9.Text = "Permitir ver vista preeliminar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Le permite mostrar una vista preeliminar de los datos del organigrama, mediante e" & _
    "sta opcion tambien podra enviar a imprimir la vista jerarquica o guardarla en di" & _
    "sco."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.AllowPrintPreviewCheckEdit.SuperTip = SuperToolTip5
        Me.AllowPrintPreviewCheckEdit.TabIndex = 3
        '
        'AllowEditCheckEdit
        '
        Me.AllowEditCheckEdit.Location = New System.Drawing.Point(193, 175)
        Me.AllowEditCheckEdit.Name = "AllowEditCheckEdit"
        Me.AllowEditCheckEdit.Properties.Caption = "Permitir editar"
        Me.AllowEditCheckEdit.Size = New System.Drawing.Size(199, 19)
        Me.AllowEditCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Text = "Permitir editar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Permite editar el registro seleccionado. Mediante esta opcion abre la pantalla de " & _
    "captura en la cual puede editar los datos del registro actualmente seleccionado."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.AllowEditCheckEdit.SuperTip = SuperToolTip6
        Me.AllowEditCheckEdit.TabIndex = 1
        '
        'AllowMoveCheckEdit
        '
        Me.AllowMoveCheckEdit.Location = New System.Drawing.Point(396, 152)
        Me.AllowMoveCheckEdit.Name = "AllowMoveCheckEdit"
        Me.AllowMoveCheckEdit.Properties.Caption = "Permitir mover las jerarquias"
        Me.AllowMoveCheckEdit.Size = New System.Drawing.Size(215, 19)
        Me.AllowMoveCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Permitir mover jerarquias"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite arrastrar los registros del book para poder mover las jerarquias del orga" & _
    "nigrama, al final de editar las jerarquias debera presionar el boton de grabar."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.AllowMoveCheckEdit.SuperTip = SuperToolTip7
        Me.AllowMoveCheckEdit.TabIndex = 2
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TitleLayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem5, Me.BookLayoutControlItem, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.CodeLayoutControlItem, Me.LayoutControlItem12, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.AccountCaracterNumberLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(794, 229)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'TitleLayoutControlItem
        '
        Me.TitleLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.TitleLayoutControlItem.Control = Me.TitleTextEdit
        Me.TitleLayoutControlItem.CustomizationFormText = "Titulo:"
        Me.TitleLayoutControlItem.Location = New System.Drawing.Point(181, 48)
        Me.TitleLayoutControlItem.Name = "TitleLayoutControlItem"
        Me.TitleLayoutControlItem.Size = New System.Drawing.Size(422, 24)
        Me.TitleLayoutControlItem.Text = "Titulo:"
        Me.TitleLayoutControlItem.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.AllowNewCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(181, 140)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(203, 23)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.AllowEditCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(181, 163)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(203, 23)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AllowMoveCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(384, 140)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(219, 23)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.AllowPrintPreviewCheckEdit
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(384, 163)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(219, 23)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.AllowExportExcelCheckEdit
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(384, 186)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(219, 23)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(181, 96)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(422, 44)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'BookLayoutControlItem
        '
        Me.BookLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BookLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.BookLayoutControlItem.Control = Me.BookTextEdit
        Me.BookLayoutControlItem.CustomizationFormText = "Book:"
        Me.BookLayoutControlItem.Location = New System.Drawing.Point(181, 0)
        Me.BookLayoutControlItem.Name = "BookLayoutControlItem"
        Me.BookLayoutControlItem.Size = New System.Drawing.Size(422, 24)
        Me.BookLayoutControlItem.Text = "Book:"
        Me.BookLayoutControlItem.TextSize = New System.Drawing.Size(167, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(181, 209)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(603, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(171, 209)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'CodeLayoutControlItem
        '
        Me.CodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CodeLayoutControlItem.Control = Me.CodeTextEdit
        Me.CodeLayoutControlItem.CustomizationFormText = "Clave:"
        Me.CodeLayoutControlItem.Location = New System.Drawing.Point(181, 24)
        Me.CodeLayoutControlItem.Name = "CodeLayoutControlItem"
        Me.CodeLayoutControlItem.Size = New System.Drawing.Size(422, 24)
        Me.CodeLayoutControlItem.Text = "Clave:"
        Me.CodeLayoutControlItem.TextSize = New System.Drawing.Size(167, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.AllowDeleteCheckEdit
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(181, 186)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(203, 23)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'TreeConfigRibbonPage
        '
        Me.TreeConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup})
        Me.TreeConfigRibbonPage.Name = "TreeConfigRibbonPage"
        Me.TreeConfigRibbonPage.Text = "Configuración de Árboles"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guarda la configuración actual en la base de datos."
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 13
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem15.Text = "Guardar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Guarda la configuración actual en la base de datos."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip8
        '
        'FieldsLayoutControl
        '
        Me.FieldsLayoutControl.Controls.Add(Me.MoveDownSimpleButton)
        Me.FieldsLayoutControl.Controls.Add(Me.MoveUpSimpleButton)
        Me.FieldsLayoutControl.Controls.Add(Me.BookFieldsGroupControl)
        Me.FieldsLayoutControl.Controls.Add(Me.SelectedFieldsGroupControl)
        Me.FieldsLayoutControl.Controls.Add(Me.UnselectSimpleButton)
        Me.FieldsLayoutControl.Controls.Add(Me.SelectSimpleButton)
        Me.FieldsLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsLayoutControl.Location = New System.Drawing.Point(0, 229)
        Me.FieldsLayoutControl.Name = "FieldsLayoutControl"
        Me.FieldsLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.FieldsLayoutControl.Root = Me.LayoutControlGroup1
        Me.FieldsLayoutControl.Size = New System.Drawing.Size(794, 207)
        Me.FieldsLayoutControl.TabIndex = 13
        Me.FieldsLayoutControl.Text = "LayoutControl2"
        '
        'MoveDownSimpleButton
        '
        Me.MoveDownSimpleButton.Image = CType(resources.GetObject("MoveDownSimpleButton.Image"), System.Drawing.Image)
        Me.MoveDownSimpleButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.MoveDownSimpleButton.Location = New System.Drawing.Point(665, 99)
        Me.MoveDownSimpleButton.Name = "MoveDownSimpleButton"
        Me.MoveDownSimpleButton.Size = New System.Drawing.Size(35, 30)
        Me.MoveDownSimpleButton.StyleController = Me.FieldsLayoutControl
        ToolTipTitleItem17.Text = "Bajar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Bajar una posicion en el orden en el cual se desplegaran los campos en la vista j" & _
    "erarquica."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.MoveDownSimpleButton.SuperTip = SuperToolTip9
        Me.MoveDownSimpleButton.TabIndex = 13
        '
        'MoveUpSimpleButton
        '
        Me.MoveUpSimpleButton.Image = CType(resources.GetObject("MoveUpSimpleButton.Image"), System.Drawing.Image)
        Me.MoveUpSimpleButton.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.MoveUpSimpleButton.Location = New System.Drawing.Point(665, 65)
        Me.MoveUpSimpleButton.Name = "MoveUpSimpleButton"
        Me.MoveUpSimpleButton.Size = New System.Drawing.Size(35, 30)
        Me.MoveUpSimpleButton.StyleController = Me.FieldsLayoutControl
        ToolTipTitleItem19.Text = "Subir"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Subir una posicion en el orden en el cual se desplegaran los campos en la vista j" & _
    "erarquica."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.MoveUpSimpleButton.SuperTip = SuperToolTip10
        Me.MoveUpSimpleButton.TabIndex = 12
        '
        'BookFieldsGroupControl
        '
        Me.BookFieldsGroupControl.Location = New System.Drawing.Point(101, 12)
        Me.BookFieldsGroupControl.Name = "BookFieldsGroupControl"
        Me.BookFieldsGroupControl.Size = New System.Drawing.Size(264, 183)
        Me.BookFieldsGroupControl.TabIndex = 8
        Me.BookFieldsGroupControl.Text = "Campos del book"
        '
        'SelectedFieldsGroupControl
        '
        Me.SelectedFieldsGroupControl.Location = New System.Drawing.Point(408, 12)
        Me.SelectedFieldsGroupControl.Name = "SelectedFieldsGroupControl"
        Me.SelectedFieldsGroupControl.Size = New System.Drawing.Size(253, 183)
        Me.SelectedFieldsGroupControl.TabIndex = 10
        Me.SelectedFieldsGroupControl.Text = "Campos seleccionados para el organigrama"
        '
        'UnselectSimpleButton
        '
        Me.UnselectSimpleButton.Image = CType(resources.GetObject("UnselectSimpleButton.Image"), System.Drawing.Image)
        Me.UnselectSimpleButton.Location = New System.Drawing.Point(369, 99)
        Me.UnselectSimpleButton.Name = "UnselectSimpleButton"
        Me.UnselectSimpleButton.Size = New System.Drawing.Size(35, 30)
        Me.UnselectSimpleButton.StyleController = Me.FieldsLayoutControl
        ToolTipTitleItem21.Text = "Quitar"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Quitar uno de los campos previamente seleccionados en la vista jerarquica."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "RalleNia"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.UnselectSimpleButton.SuperTip = SuperToolTip11
        Me.UnselectSimpleButton.TabIndex = 11
        '
        'SelectSimpleButton
        '
        Me.SelectSimpleButton.Image = CType(resources.GetObject("SelectSimpleButton.Image"), System.Drawing.Image)
        Me.SelectSimpleButton.Location = New System.Drawing.Point(369, 65)
        Me.SelectSimpleButton.Name = "SelectSimpleButton"
        Me.SelectSimpleButton.Size = New System.Drawing.Size(35, 30)
        Me.SelectSimpleButton.StyleController = Me.FieldsLayoutControl
        ToolTipTitleItem23.Text = "Agregar"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Agregar uno de los campos disponibles en el book a la vista jerarquica."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "RalleNia"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.SelectSimpleButton.SuperTip = SuperToolTip12
        Me.SelectSimpleButton.TabIndex = 9
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.EmptySpaceItem8, Me.EmptySpaceItem9})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(794, 207)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.BookFieldsGroupControl
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(89, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(268, 187)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.SelectSimpleButton
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(357, 53)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(39, 34)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.UnselectSimpleButton
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(357, 87)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(39, 34)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.SelectedFieldsGroupControl
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(396, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(257, 187)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(89, 187)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(692, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(82, 187)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(357, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(39, 53)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(357, 121)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(39, 66)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.MoveUpSimpleButton
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(653, 53)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(39, 34)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.MoveDownSimpleButton
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(653, 87)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(39, 34)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(653, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(39, 53)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(653, 121)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(39, 66)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'AccountCaracterNumberSpinEdit
        '
        Me.AccountCaracterNumberSpinEdit.EditValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Location = New System.Drawing.Point(364, 84)
        Me.AccountCaracterNumberSpinEdit.MenuManager = Me.RibbonControl
        Me.AccountCaracterNumberSpinEdit.Name = "AccountCaracterNumberSpinEdit"
        Me.AccountCaracterNumberSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.AccountCaracterNumberSpinEdit.Properties.IsFloatValue = False
        Me.AccountCaracterNumberSpinEdit.Properties.Mask.EditMask = "N00"
        Me.AccountCaracterNumberSpinEdit.Properties.MaxValue = New Decimal(New Integer() {20, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Size = New System.Drawing.Size(247, 20)
        Me.AccountCaracterNumberSpinEdit.StyleController = Me.LayoutControl1
        Me.AccountCaracterNumberSpinEdit.TabIndex = 9
        '
        'AccountCaracterNumberLayoutControlItem
        '
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.AccountCaracterNumberLayoutControlItem.Control = Me.AccountCaracterNumberSpinEdit
        Me.AccountCaracterNumberLayoutControlItem.CustomizationFormText = "Digitos para Cuenta Contable:"
        Me.AccountCaracterNumberLayoutControlItem.Location = New System.Drawing.Point(181, 72)
        Me.AccountCaracterNumberLayoutControlItem.Name = "AccountCaracterNumberLayoutControlItem"
        Me.AccountCaracterNumberLayoutControlItem.Size = New System.Drawing.Size(422, 24)
        Me.AccountCaracterNumberLayoutControlItem.Text = "Digitos para Cuenta Contable:"
        Me.AccountCaracterNumberLayoutControlItem.TextSize = New System.Drawing.Size(167, 13)
        '
        'xEBC680010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(794, 598)
        Me.Name = "xEBC680010"
        Me.Text = "CONFIGURACIÓN DE ÁRBOLES JERARQUICOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowMoveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldsLayoutControl.ResumeLayout(False)
        CType(Me.BookFieldsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectedFieldsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountCaracterNumberSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountCaracterNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TitleTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AllowExportExcelCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowNewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowPrintPreviewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowEditCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowMoveCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TitleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TreeConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FieldsLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MoveDownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MoveUpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BookFieldsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SelectedFieldsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents UnselectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents AllowDeleteCheckEdit As DevExpress.XtraEditors.CheckEdit

    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents AccountCaracterNumberSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents AccountCaracterNumberLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
