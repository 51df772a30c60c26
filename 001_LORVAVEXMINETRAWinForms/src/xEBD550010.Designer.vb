<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD550010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD550010))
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
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.OptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AceparBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.MotivoAntiMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.OPFirmaDestinoComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.OPFirmaOrigenTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UsuarioTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescripcionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.UsuarioLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OPFirmaOrigenLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OPFirmaDestinoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MotivoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.MotivoAntiMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OPFirmaDestinoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OPFirmaOrigenTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsuarioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsuarioLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OPFirmaOrigenLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OPFirmaDestinoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MotivoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AceparBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImage
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(388, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(388, 239)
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
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.OptionsRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'OptionsRibbonPageGroup
        '
        Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.AceparBarButtonItem)
        Me.OptionsRibbonPageGroup.Name = "OptionsRibbonPageGroup"
        Me.OptionsRibbonPageGroup.Text = "Opciones"
        '
        'AceparBarButtonItem
        '
        Me.AceparBarButtonItem.Caption = "Firmar"
        Me.AceparBarButtonItem.Id = 9
        Me.AceparBarButtonItem.ImageOptions.LargeImageIndex = 30
        Me.AceparBarButtonItem.Name = "AceparBarButtonItem"
        ToolTipTitleItem1.Text = "Firmar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Pertite firmar un documento y enviarlo hasta el paso seleccionado."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AceparBarButtonItem.SuperTip = SuperToolTip1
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
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.MotivoAntiMemoEdit)
        Me.LayoutControl1.Controls.Add(Me.OPFirmaDestinoComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.OPFirmaOrigenTextEdit)
        Me.LayoutControl1.Controls.Add(Me.UsuarioTextEdit)
        Me.LayoutControl1.Controls.Add(Me.DescripcionLabelControl)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(440, 18, 650, 400)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(388, 239)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'MotivoAntiMemoEdit
        '
        Me.MotivoAntiMemoEdit.Location = New System.Drawing.Point(12, 147)
        Me.MotivoAntiMemoEdit.MenuManager = Me.RibbonControl
        Me.MotivoAntiMemoEdit.Name = "MotivoAntiMemoEdit"
        Me.MotivoAntiMemoEdit.Properties.MaxLength = 400
        Me.MotivoAntiMemoEdit.Size = New System.Drawing.Size(364, 80)
        Me.MotivoAntiMemoEdit.StyleController = Me.LayoutControl1
        Me.MotivoAntiMemoEdit.TabIndex = 8
        '
        'OPFirmaDestinoComboBoxEdit
        '
        Me.OPFirmaDestinoComboBoxEdit.Location = New System.Drawing.Point(166, 77)
        Me.OPFirmaDestinoComboBoxEdit.MenuManager = Me.RibbonControl
        Me.OPFirmaDestinoComboBoxEdit.Name = "OPFirmaDestinoComboBoxEdit"
        Me.OPFirmaDestinoComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OPFirmaDestinoComboBoxEdit.Size = New System.Drawing.Size(210, 20)
        Me.OPFirmaDestinoComboBoxEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Orden/Paso Firma Destino"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica el Orden Jerarquico/ Paso de flujo al cual sera el destino del documento."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.OPFirmaDestinoComboBoxEdit.SuperTip = SuperToolTip2
        Me.OPFirmaDestinoComboBoxEdit.TabIndex = 7
        '
        'OPFirmaOrigenTextEdit
        '
        Me.OPFirmaOrigenTextEdit.Location = New System.Drawing.Point(166, 53)
        Me.OPFirmaOrigenTextEdit.MenuManager = Me.RibbonControl
        Me.OPFirmaOrigenTextEdit.Name = "OPFirmaOrigenTextEdit"
        Me.OPFirmaOrigenTextEdit.Properties.ReadOnly = True
        Me.OPFirmaOrigenTextEdit.Size = New System.Drawing.Size(210, 20)
        Me.OPFirmaOrigenTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Orden/Paso Firma Origen"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica el Orden Jararquico/Paso de flujo en el que se encuentra actualmente."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.OPFirmaOrigenTextEdit.SuperTip = SuperToolTip3
        Me.OPFirmaOrigenTextEdit.TabIndex = 6
        '
        'UsuarioTextEdit
        '
        Me.UsuarioTextEdit.Location = New System.Drawing.Point(166, 29)
        Me.UsuarioTextEdit.MenuManager = Me.RibbonControl
        Me.UsuarioTextEdit.Name = "UsuarioTextEdit"
        Me.UsuarioTextEdit.Properties.ReadOnly = True
        Me.UsuarioTextEdit.Size = New System.Drawing.Size(210, 20)
        Me.UsuarioTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Usuario"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Usuario que realiza el anticipo."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.UsuarioTextEdit.SuperTip = SuperToolTip4
        Me.UsuarioTextEdit.TabIndex = 5
        '
        'DescripcionLabelControl
        '
        Me.DescripcionLabelControl.Location = New System.Drawing.Point(12, 12)
        Me.DescripcionLabelControl.Name = "DescripcionLabelControl"
        Me.DescripcionLabelControl.Size = New System.Drawing.Size(58, 13)
        Me.DescripcionLabelControl.StyleController = Me.LayoutControl1
        Me.DescripcionLabelControl.TabIndex = 4
        Me.DescripcionLabelControl.Text = "Descripción:"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.UsuarioLayoutControlItem, Me.OPFirmaOrigenLayoutControlItem, Me.OPFirmaDestinoLayoutControlItem, Me.MotivoLayoutControlItem})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(388, 239)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.DescripcionLabelControl
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(368, 17)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 89)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(368, 30)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'UsuarioLayoutControlItem
        '
        Me.UsuarioLayoutControlItem.Control = Me.UsuarioTextEdit
        Me.UsuarioLayoutControlItem.Location = New System.Drawing.Point(0, 17)
        Me.UsuarioLayoutControlItem.Name = "UsuarioLayoutControlItem"
        Me.UsuarioLayoutControlItem.Size = New System.Drawing.Size(368, 24)
        Me.UsuarioLayoutControlItem.Text = "Usuario:"
        Me.UsuarioLayoutControlItem.TextSize = New System.Drawing.Size(151, 13)
        '
        'OPFirmaOrigenLayoutControlItem
        '
        Me.OPFirmaOrigenLayoutControlItem.Control = Me.OPFirmaOrigenTextEdit
        Me.OPFirmaOrigenLayoutControlItem.Location = New System.Drawing.Point(0, 41)
        Me.OPFirmaOrigenLayoutControlItem.Name = "OPFirmaOrigenLayoutControlItem"
        Me.OPFirmaOrigenLayoutControlItem.Size = New System.Drawing.Size(368, 24)
        Me.OPFirmaOrigenLayoutControlItem.Text = "Orden/Paso Firma Origen:"
        Me.OPFirmaOrigenLayoutControlItem.TextSize = New System.Drawing.Size(151, 13)
        '
        'OPFirmaDestinoLayoutControlItem
        '
        Me.OPFirmaDestinoLayoutControlItem.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.OPFirmaDestinoLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.OPFirmaDestinoLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.OPFirmaDestinoLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.OPFirmaDestinoLayoutControlItem.Control = Me.OPFirmaDestinoComboBoxEdit
        Me.OPFirmaDestinoLayoutControlItem.Location = New System.Drawing.Point(0, 65)
        Me.OPFirmaDestinoLayoutControlItem.Name = "OPFirmaDestinoLayoutControlItem"
        Me.OPFirmaDestinoLayoutControlItem.Size = New System.Drawing.Size(368, 24)
        Me.OPFirmaDestinoLayoutControlItem.Text = "Orden/Paso Firma Destino:"
        Me.OPFirmaDestinoLayoutControlItem.TextSize = New System.Drawing.Size(151, 13)
        '
        'MotivoLayoutControlItem
        '
        Me.MotivoLayoutControlItem.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.MotivoLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.MotivoLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.MotivoLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.MotivoLayoutControlItem.Control = Me.MotivoAntiMemoEdit
        Me.MotivoLayoutControlItem.Location = New System.Drawing.Point(0, 119)
        Me.MotivoLayoutControlItem.Name = "MotivoLayoutControlItem"
        Me.MotivoLayoutControlItem.Size = New System.Drawing.Size(368, 100)
        Me.MotivoLayoutControlItem.Text = "Motivo Anticipo:"
        Me.MotivoLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.MotivoLayoutControlItem.TextSize = New System.Drawing.Size(151, 13)
        '
        'xEBD550010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 400)
        Me.Name = "xEBD550010"
        Me.Text = "xEBD550010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.MotivoAntiMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OPFirmaDestinoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OPFirmaOrigenTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsuarioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsuarioLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OPFirmaOrigenLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OPFirmaDestinoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MotivoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AceparBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents OptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImage As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents MotivoAntiMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OPFirmaDestinoComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents OPFirmaOrigenTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UsuarioTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescripcionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents UsuarioLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OPFirmaOrigenLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OPFirmaDestinoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MotivoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
