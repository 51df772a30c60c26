<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD540010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD540010))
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
        Me.SustitucionSplashScreenManager = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.OpcionesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AutorizarSustitucionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SustiturBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CancelarAutorizacionBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.IdDoctoButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.FirstSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EstatusSustituidoLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ContadorDocLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.PasoSolicitanteTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LastSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NextSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.PrevSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.IdDoctoSustitucionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SustitutoGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SustitutoGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MotivoSustitucionMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.InicialesTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FechaSolicitudDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator2 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdDoctoButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasoSolicitanteTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdDoctoSustitucionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SustitutoGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SustitutoGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotivoSustitucionMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InicialesTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FechaSolicitudDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FechaSolicitudDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.CancelarAutorizacionBarButtonItem, Me.SustiturBarButtonItem, Me.AutorizarSustitucionBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImage
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(766, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(766, 605)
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
        'SustitucionSplashScreenManager
        '
        Me.SustitucionSplashScreenManager.ClosingDelay = 500
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.OpcionesRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'OpcionesRibbonPageGroup
        '
        Me.OpcionesRibbonPageGroup.ItemLinks.Add(Me.AutorizarSustitucionBarButtonItem)
        Me.OpcionesRibbonPageGroup.ItemLinks.Add(Me.SustiturBarButtonItem)
        Me.OpcionesRibbonPageGroup.ItemLinks.Add(Me.CancelarAutorizacionBarButtonItem)
        Me.OpcionesRibbonPageGroup.Name = "OpcionesRibbonPageGroup"
        Me.OpcionesRibbonPageGroup.Text = "Opciones"
        '
        'AutorizarSustitucionBarButtonItem
        '
        Me.AutorizarSustitucionBarButtonItem.Caption = "Autorizar Sustitución"
        Me.AutorizarSustitucionBarButtonItem.Id = 11
        Me.AutorizarSustitucionBarButtonItem.ImageOptions.LargeImageIndex = 30
        Me.AutorizarSustitucionBarButtonItem.Name = "AutorizarSustitucionBarButtonItem"
        ToolTipTitleItem1.Text = "Autorizar Sustitución"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite autorizar y notificar al paso uno por la sustitución del cheque selecciona" & _
    "do."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "SoftEjemplo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AutorizarSustitucionBarButtonItem.SuperTip = SuperToolTip1
        Me.AutorizarSustitucionBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SustiturBarButtonItem
        '
        Me.SustiturBarButtonItem.Caption = "Sustituir"
        Me.SustiturBarButtonItem.Id = 10
        Me.SustiturBarButtonItem.ImageOptions.LargeImageIndex = 30
        Me.SustiturBarButtonItem.Name = "SustiturBarButtonItem"
        ToolTipTitleItem3.Text = "Sustituir"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite iniciar el proceso de sustitución."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "SoftEjemplo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.SustiturBarButtonItem.SuperTip = SuperToolTip2
        Me.SustiturBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'CancelarAutorizacionBarButtonItem
        '
        Me.CancelarAutorizacionBarButtonItem.Caption = "Cancelar Aut. Sustitución"
        Me.CancelarAutorizacionBarButtonItem.Id = 9
        Me.CancelarAutorizacionBarButtonItem.ImageOptions.LargeImageIndex = 31
        Me.CancelarAutorizacionBarButtonItem.Name = "CancelarAutorizacionBarButtonItem"
        ToolTipTitleItem5.Text = "Cancelar Autorización Sustitución"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permite cancelar una solicitud de sustitución."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "SoftEjemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.CancelarAutorizacionBarButtonItem.SuperTip = SuperToolTip3
        Me.CancelarAutorizacionBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LargeImage
        '
        Me.LargeImage.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "exit_32_hot.png")
        Me.LargeImage.Images.SetKeyName(1, "Documents Search_32x32.png")
        Me.LargeImage.Images.SetKeyName(2, "Documents Delete_32x32.png")
        Me.LargeImage.Images.SetKeyName(3, "Help.png")
        Me.LargeImage.Images.SetKeyName(4, "Symbol Check_32x32.png")
        Me.LargeImage.Images.SetKeyName(5, "Mail Send Recieve 2_32x32.png")
        Me.LargeImage.Images.SetKeyName(6, "SpreadSheet Progress_32x32.png")
        Me.LargeImage.Images.SetKeyName(7, "Symbol Up 2.png")
        Me.LargeImage.Images.SetKeyName(8, "XML Data 1_32x32.png")
        Me.LargeImage.Images.SetKeyName(9, "Copy.png")
        Me.LargeImage.Images.SetKeyName(10, "Table Row Add Before.png")
        Me.LargeImage.Images.SetKeyName(11, "iconoxml.jpg")
        Me.LargeImage.Images.SetKeyName(12, "Printing-and-Publishing.png")
        Me.LargeImage.Images.SetKeyName(13, "Filter.png")
        Me.LargeImage.Images.SetKeyName(14, "Printer 2.png")
        Me.LargeImage.Images.SetKeyName(15, "1373486328_Microsoft Office 2007 Word.png")
        Me.LargeImage.Images.SetKeyName(16, "Calender New.png")
        Me.LargeImage.Images.SetKeyName(17, "Excel.png")
        Me.LargeImage.Images.SetKeyName(18, "Printer.png")
        Me.LargeImage.Images.SetKeyName(19, "Search.png")
        Me.LargeImage.Images.SetKeyName(20, "1383960032_Word_alt_1.png")
        Me.LargeImage.Images.SetKeyName(21, "1383959910_application-xml.png")
        Me.LargeImage.Images.SetKeyName(22, "1383959951_ACP_PDF 2_file_document.png")
        Me.LargeImage.Images.SetKeyName(23, "1372127946_xmag.png")
        Me.LargeImage.Images.SetKeyName(24, "1372119855_interact.png")
        Me.LargeImage.Images.SetKeyName(25, "Excel.png")
        Me.LargeImage.Images.SetKeyName(26, "Printer.png")
        Me.LargeImage.Images.SetKeyName(27, "Search.png")
        Me.LargeImage.Images.SetKeyName(28, "zalrevik-01.png")
        Me.LargeImage.Images.SetKeyName(29, "ShowCancelled.png")
        Me.LargeImage.Images.SetKeyName(30, "Contact Edit.png")
        Me.LargeImage.Images.SetKeyName(31, "Contact Delete.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LayoutControl2)
        Me.LayoutControl1.Controls.Add(Me.IdDoctoButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.FirstSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.EstatusSustituidoLabelControl)
        Me.LayoutControl1.Controls.Add(Me.ContadorDocLabelControl)
        Me.LayoutControl1.Controls.Add(Me.PasoSolicitanteTextEdit)
        Me.LayoutControl1.Controls.Add(Me.LastSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.NextSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.PrevSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.IdDoctoSustitucionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SustitutoGridControl)
        Me.LayoutControl1.Controls.Add(Me.MotivoSustitucionMemoEdit)
        Me.LayoutControl1.Controls.Add(Me.InicialesTextEdit)
        Me.LayoutControl1.Controls.Add(Me.FechaSolicitudDateEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(263, 486, 650, 400)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(766, 605)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Location = New System.Drawing.Point(12, 126)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.Root
        Me.LayoutControl2.Size = New System.Drawing.Size(748, 34)
        Me.LayoutControl2.TabIndex = 21
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(748, 34)
        Me.Root.TextVisible = False
        '
        'IdDoctoButtonEdit
        '
        Me.IdDoctoButtonEdit.Location = New System.Drawing.Point(123, 102)
        Me.IdDoctoButtonEdit.MenuManager = Me.RibbonControl
        Me.IdDoctoButtonEdit.Name = "IdDoctoButtonEdit"
        Me.IdDoctoButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.IdDoctoButtonEdit.Properties.ReadOnly = True
        Me.IdDoctoButtonEdit.Size = New System.Drawing.Size(76, 20)
        Me.IdDoctoButtonEdit.StyleController = Me.LayoutControl1
        Me.IdDoctoButtonEdit.TabIndex = 20
        '
        'FirstSimpleButton
        '
        Me.FirstSimpleButton.ImageOptions.Image = CType(resources.GetObject("FirstSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.FirstSimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.FirstSimpleButton.Location = New System.Drawing.Point(296, 12)
        Me.FirstSimpleButton.Name = "FirstSimpleButton"
        Me.FirstSimpleButton.Size = New System.Drawing.Size(40, 38)
        Me.FirstSimpleButton.StyleController = Me.LayoutControl1
        Me.FirstSimpleButton.TabIndex = 19
        Me.FirstSimpleButton.ToolTip = "Primer Registro"
        '
        'EstatusSustituidoLabelControl
        '
        Me.EstatusSustituidoLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstatusSustituidoLabelControl.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EstatusSustituidoLabelControl.Appearance.Options.UseFont = True
        Me.EstatusSustituidoLabelControl.Appearance.Options.UseForeColor = True
        Me.EstatusSustituidoLabelControl.Location = New System.Drawing.Point(12, 206)
        Me.EstatusSustituidoLabelControl.Name = "EstatusSustituidoLabelControl"
        Me.EstatusSustituidoLabelControl.Size = New System.Drawing.Size(12, 16)
        Me.EstatusSustituidoLabelControl.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Estatus"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica si el documento se encuentra sustituido."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "SoftEjemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.EstatusSustituidoLabelControl.SuperTip = SuperToolTip4
        Me.EstatusSustituidoLabelControl.TabIndex = 15
        Me.EstatusSustituidoLabelControl.Text = "--"
        '
        'ContadorDocLabelControl
        '
        Me.ContadorDocLabelControl.Location = New System.Drawing.Point(366, 206)
        Me.ContadorDocLabelControl.Name = "ContadorDocLabelControl"
        Me.ContadorDocLabelControl.Size = New System.Drawing.Size(31, 13)
        Me.ContadorDocLabelControl.StyleController = Me.LayoutControl1
        Me.ContadorDocLabelControl.TabIndex = 14
        Me.ContadorDocLabelControl.Text = "0 De 0"
        Me.ContadorDocLabelControl.Visible = False
        '
        'PasoSolicitanteTextEdit
        '
        Me.PasoSolicitanteTextEdit.Location = New System.Drawing.Point(123, 78)
        Me.PasoSolicitanteTextEdit.MenuManager = Me.RibbonControl
        Me.PasoSolicitanteTextEdit.Name = "PasoSolicitanteTextEdit"
        Me.PasoSolicitanteTextEdit.Properties.ReadOnly = True
        Me.PasoSolicitanteTextEdit.Size = New System.Drawing.Size(257, 20)
        Me.PasoSolicitanteTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem9.Text = "Paso Solicitante"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Paso donde se realiza la solicitud de sustitución."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "SoftEjemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.PasoSolicitanteTextEdit.SuperTip = SuperToolTip5
        Me.PasoSolicitanteTextEdit.TabIndex = 12
        '
        'LastSimpleButton
        '
        Me.LastSimpleButton.ImageOptions.Image = CType(resources.GetObject("LastSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.LastSimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.LastSimpleButton.Location = New System.Drawing.Point(428, 12)
        Me.LastSimpleButton.Name = "LastSimpleButton"
        Me.LastSimpleButton.Size = New System.Drawing.Size(40, 38)
        Me.LastSimpleButton.StyleController = Me.LayoutControl1
        Me.LastSimpleButton.TabIndex = 11
        Me.LastSimpleButton.ToolTip = "Ultimo Registro"
        '
        'NextSimpleButton
        '
        Me.NextSimpleButton.ImageOptions.Image = CType(resources.GetObject("NextSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.NextSimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.NextSimpleButton.Location = New System.Drawing.Point(384, 12)
        Me.NextSimpleButton.Name = "NextSimpleButton"
        Me.NextSimpleButton.Size = New System.Drawing.Size(40, 38)
        Me.NextSimpleButton.StyleController = Me.LayoutControl1
        Me.NextSimpleButton.TabIndex = 10
        Me.NextSimpleButton.ToolTip = "Siguiente"
        '
        'PrevSimpleButton
        '
        Me.PrevSimpleButton.ImageOptions.Image = CType(resources.GetObject("PrevSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.PrevSimpleButton.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.TopCenter
        Me.PrevSimpleButton.Location = New System.Drawing.Point(340, 12)
        Me.PrevSimpleButton.Name = "PrevSimpleButton"
        Me.PrevSimpleButton.Size = New System.Drawing.Size(40, 38)
        Me.PrevSimpleButton.StyleController = Me.LayoutControl1
        Me.PrevSimpleButton.TabIndex = 9
        Me.PrevSimpleButton.ToolTip = "Anterior"
        '
        'IdDoctoSustitucionTextEdit
        '
        Me.IdDoctoSustitucionTextEdit.Location = New System.Drawing.Point(314, 102)
        Me.IdDoctoSustitucionTextEdit.MenuManager = Me.RibbonControl
        Me.IdDoctoSustitucionTextEdit.Name = "IdDoctoSustitucionTextEdit"
        Me.IdDoctoSustitucionTextEdit.Properties.ReadOnly = True
        Me.IdDoctoSustitucionTextEdit.Size = New System.Drawing.Size(66, 20)
        Me.IdDoctoSustitucionTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Text = "Id Documento"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Id del documento que se desea sustituir."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "SoftEjemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.IdDoctoSustitucionTextEdit.SuperTip = SuperToolTip6
        Me.IdDoctoSustitucionTextEdit.TabIndex = 7
        '
        'SustitutoGridControl
        '
        Me.SustitutoGridControl.Location = New System.Drawing.Point(12, 238)
        Me.SustitutoGridControl.MainView = Me.SustitutoGridView
        Me.SustitutoGridControl.MenuManager = Me.RibbonControl
        Me.SustitutoGridControl.Name = "SustitutoGridControl"
        Me.SustitutoGridControl.Size = New System.Drawing.Size(748, 338)
        Me.SustitutoGridControl.TabIndex = 6
        Me.SustitutoGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SustitutoGridView})
        '
        'SustitutoGridView
        '
        Me.SustitutoGridView.GridControl = Me.SustitutoGridControl
        Me.SustitutoGridView.Name = "SustitutoGridView"
        Me.SustitutoGridView.OptionsBehavior.Editable = False
        Me.SustitutoGridView.OptionsView.ColumnAutoWidth = False
        '
        'MotivoSustitucionMemoEdit
        '
        Me.MotivoSustitucionMemoEdit.Location = New System.Drawing.Point(123, 164)
        Me.MotivoSustitucionMemoEdit.MenuManager = Me.RibbonControl
        Me.MotivoSustitucionMemoEdit.Name = "MotivoSustitucionMemoEdit"
        Me.MotivoSustitucionMemoEdit.Properties.MaxLength = 400
        Me.MotivoSustitucionMemoEdit.Size = New System.Drawing.Size(637, 38)
        Me.MotivoSustitucionMemoEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Motivo Sustitución"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite declarar el motivo de la sustitución (400 caracteres max.)"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "SoftEjemplo"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.MotivoSustitucionMemoEdit.SuperTip = SuperToolTip7
        Me.MotivoSustitucionMemoEdit.TabIndex = 1
        '
        'InicialesTextEdit
        '
        Me.InicialesTextEdit.Location = New System.Drawing.Point(123, 54)
        Me.InicialesTextEdit.MenuManager = Me.RibbonControl
        Me.InicialesTextEdit.Name = "InicialesTextEdit"
        Me.InicialesTextEdit.Properties.ReadOnly = True
        Me.InicialesTextEdit.Size = New System.Drawing.Size(257, 20)
        Me.InicialesTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Text = "Iniciales"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Iniciales del usuario que realiza la sustitución."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "SoftEjemplo"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.InicialesTextEdit.SuperTip = SuperToolTip8
        Me.InicialesTextEdit.TabIndex = 4
        '
        'FechaSolicitudDateEdit
        '
        Me.FechaSolicitudDateEdit.EditValue = Nothing
        Me.FechaSolicitudDateEdit.Location = New System.Drawing.Point(495, 54)
        Me.FechaSolicitudDateEdit.MenuManager = Me.RibbonControl
        Me.FechaSolicitudDateEdit.Name = "FechaSolicitudDateEdit"
        Me.FechaSolicitudDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FechaSolicitudDateEdit.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FechaSolicitudDateEdit.Properties.DisplayFormat.FormatString = "yyy-MM-dd hh:mm:ss tt"
        Me.FechaSolicitudDateEdit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.FechaSolicitudDateEdit.Properties.EditFormat.FormatString = "yyy-MM-dd hh:mm:ss tt"
        Me.FechaSolicitudDateEdit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.FechaSolicitudDateEdit.Properties.ReadOnly = True
        Me.FechaSolicitudDateEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.FechaSolicitudDateEdit.Size = New System.Drawing.Size(265, 20)
        Me.FechaSolicitudDateEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem17.Text = "Fecha Solicitud"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Fecha cuando se solicitó la sustitución."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "SoftEjemplo"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.FechaSolicitudDateEdit.SuperTip = SuperToolTip9
        Me.FechaSolicitudDateEdit.TabIndex = 13
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.SimpleSeparator1, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.LayoutControlItem11, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem2, Me.LayoutControlItem12, Me.LayoutControlItem5, Me.SimpleSeparator2, Me.LayoutControlItem15, Me.LayoutControlItem16})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(772, 588)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.InicialesTextEdit
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 42)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem1.Text = "Iniciales:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(108, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(18, 194)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(336, 20)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.BorderColor = System.Drawing.Color.Black
        Me.LayoutControlItem2.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.Control = Me.MotivoSustitucionMemoEdit
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 152)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(752, 42)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Motivo Sustitución:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SustitutoGridControl
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 226)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(752, 342)
        Me.LayoutControlItem3.Text = "GridSustituos"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.IdDoctoSustitucionTextEdit
        Me.LayoutControlItem4.Location = New System.Drawing.Point(191, 90)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(181, 24)
        Me.LayoutControlItem4.Text = "Id Documento:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(108, 13)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 214)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(752, 2)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.PasoSolicitanteTextEdit
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem9.Text = "Paso Solicitante:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.FechaSolicitudDateEdit
        Me.LayoutControlItem10.Location = New System.Drawing.Point(372, 42)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Fecha Solicitud:"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(108, 13)
        Me.LayoutControlItem10.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.PrevSimpleButton
        Me.LayoutControlItem6.Location = New System.Drawing.Point(328, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem6.Text = "Prev"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.NextSimpleButton
        Me.LayoutControlItem7.Location = New System.Drawing.Point(372, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem7.Text = "Next"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LastSimpleButton
        Me.LayoutControlItem8.Location = New System.Drawing.Point(416, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem8.Text = "Last"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem8.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(460, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(292, 42)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(284, 42)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ContadorDocLabelControl
        Me.LayoutControlItem11.Location = New System.Drawing.Point(354, 194)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(35, 20)
        Me.LayoutControlItem11.Text = "ContadorLayoutControlItem"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlItem11.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(389, 194)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(363, 20)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 216)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(752, 10)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(372, 66)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(380, 48)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.EstatusSustituidoLabelControl
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 194)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(16, 20)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        Me.LayoutControlItem12.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.FirstSimpleButton
        Me.LayoutControlItem5.Location = New System.Drawing.Point(284, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(44, 42)
        Me.LayoutControlItem5.Text = "First"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'SimpleSeparator2
        '
        Me.SimpleSeparator2.AllowHotTrack = False
        Me.SimpleSeparator2.Location = New System.Drawing.Point(16, 194)
        Me.SimpleSeparator2.Name = "SimpleSeparator2"
        Me.SimpleSeparator2.Size = New System.Drawing.Size(2, 20)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.IdDoctoButtonEdit
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 90)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(191, 24)
        Me.LayoutControlItem15.Text = "Id Documento:"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(108, 13)
        Me.LayoutControlItem15.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.LayoutControl2
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 114)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(752, 38)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'xEBD540010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 766)
        Me.Name = "xEBD540010"
        Me.Text = "xEBD540010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdDoctoButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasoSolicitanteTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdDoctoSustitucionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SustitutoGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SustitutoGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotivoSustitucionMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InicialesTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FechaSolicitudDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FechaSolicitudDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CancelarAutorizacionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents OpcionesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImage As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MotivoSustitucionMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents InicialesTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SustitutoGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SustitutoGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IdDoctoSustitucionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SustiturBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AutorizarSustitucionBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LastSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NextSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PrevSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents PasoSolicitanteTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FechaSolicitudDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ContadorDocLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EstatusSustituidoLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents FirstSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SustitucionSplashScreenManager As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents IdDoctoButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
End Class
