Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC200011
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC200011))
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject12 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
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
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IconoImageEdit = New DevExpress.XtraEditors.ImageEdit()
        Me.IsFolderCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.UrlDocumentationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ParametersButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.ElementInfoLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.OptionDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.OptionTypeLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PromptTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PathLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.GroupsLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LocalizationLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PromptLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ClaveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AdditionalInfoLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.OptionTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OptionDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ParametersLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.UrlDocumentationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PermisosLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MenuConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MenuConfigRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconoImageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsFolderCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UrlDocumentationTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionDescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PromptTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalizationLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PromptLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalInfoLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametersLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UrlDocumentationLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermisosLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MenuConfigRibbonPage})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(782, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 430)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.ClaveTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.IconoImageEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.IsFolderCheckEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.UrlDocumentationTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ParametersButtonEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ElementInfoLabelControl)
        Me.GeneralLayoutControl.Controls.Add(Me.OptionDescriptionTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.NameButtonEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.OptionTypeLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.DescriptionTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PromptTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PathLabelControl)
        Me.GeneralLayoutControl.Controls.Add(Me.GroupsLookUpEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(782, 430)
        Me.GeneralLayoutControl.TabIndex = 0
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Location = New System.Drawing.Point(139, 131)
        Me.ClaveTextEdit.MenuManager = Me.RibbonControl
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Properties.Mask.EditMask = "[A-Z0-9_]+"
        Me.ClaveTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ClaveTextEdit.Properties.MaxLength = 50
        Me.ClaveTextEdit.Size = New System.Drawing.Size(602, 20)
        Me.ClaveTextEdit.StyleController = Me.GeneralLayoutControl
        Me.ClaveTextEdit.TabIndex = 16
        '
        'IconoImageEdit
        '
        Me.IconoImageEdit.Location = New System.Drawing.Point(139, 385)
        Me.IconoImageEdit.MenuManager = Me.RibbonControl
        Me.IconoImageEdit.Name = "IconoImageEdit"
        Me.IconoImageEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.IconoImageEdit.Size = New System.Drawing.Size(602, 20)
        Me.IconoImageEdit.StyleController = Me.GeneralLayoutControl
        Me.IconoImageEdit.TabIndex = 15
        '
        'IsFolderCheckEdit
        '
        Me.IsFolderCheckEdit.Location = New System.Drawing.Point(24, 107)
        Me.IsFolderCheckEdit.MenuManager = Me.RibbonControl
        Me.IsFolderCheckEdit.Name = "IsFolderCheckEdit"
        Me.IsFolderCheckEdit.Properties.Caption = "¿Es Folder? Puede contener más elementos"
        Me.IsFolderCheckEdit.Size = New System.Drawing.Size(717, 20)
        Me.IsFolderCheckEdit.StyleController = Me.GeneralLayoutControl
        Me.IsFolderCheckEdit.TabIndex = 14
        '
        'UrlDocumentationTextEdit
        '
        Me.UrlDocumentationTextEdit.Location = New System.Drawing.Point(139, 361)
        Me.UrlDocumentationTextEdit.MenuManager = Me.RibbonControl
        Me.UrlDocumentationTextEdit.Name = "UrlDocumentationTextEdit"
        Me.UrlDocumentationTextEdit.Properties.MaxLength = 300
        Me.UrlDocumentationTextEdit.Size = New System.Drawing.Size(602, 20)
        Me.UrlDocumentationTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Url Documentación"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Especifique el Url donde se encuentra la documentación de este elemento."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.UrlDocumentationTextEdit.SuperTip = SuperToolTip1
        Me.UrlDocumentationTextEdit.TabIndex = 12
        '
        'ParametersButtonEdit
        '
        Me.ParametersButtonEdit.Location = New System.Drawing.Point(139, 337)
        Me.ParametersButtonEdit.MenuManager = Me.RibbonControl
        Me.ParametersButtonEdit.Name = "ParametersButtonEdit"
        Me.ParametersButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ParametersButtonEdit.Properties.MaxLength = 50
        Me.ParametersButtonEdit.Size = New System.Drawing.Size(602, 20)
        Me.ParametersButtonEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Parámetros"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifique los parámetros del elemento."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ParametersButtonEdit.SuperTip = SuperToolTip2
        Me.ParametersButtonEdit.TabIndex = 11
        '
        'ElementInfoLabelControl
        '
        Me.ElementInfoLabelControl.Location = New System.Drawing.Point(24, 296)
        Me.ElementInfoLabelControl.Name = "ElementInfoLabelControl"
        Me.ElementInfoLabelControl.Size = New System.Drawing.Size(717, 13)
        Me.ElementInfoLabelControl.StyleController = Me.GeneralLayoutControl
        Me.ElementInfoLabelControl.TabIndex = 10
        '
        'OptionDescriptionTextEdit
        '
        Me.OptionDescriptionTextEdit.Location = New System.Drawing.Point(139, 313)
        Me.OptionDescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.OptionDescriptionTextEdit.Name = "OptionDescriptionTextEdit"
        Me.OptionDescriptionTextEdit.Properties.MaxLength = 200
        Me.OptionDescriptionTextEdit.Size = New System.Drawing.Size(602, 20)
        Me.OptionDescriptionTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Descripcion"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Obtiene la descripcion del elemento del menu"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.OptionDescriptionTextEdit.SuperTip = SuperToolTip3
        Me.OptionDescriptionTextEdit.TabIndex = 9
        '
        'NameButtonEdit
        '
        Me.NameButtonEdit.Location = New System.Drawing.Point(139, 272)
        Me.NameButtonEdit.MenuManager = Me.RibbonControl
        Me.NameButtonEdit.Name = "NameButtonEdit"
        Me.NameButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NameButtonEdit.Size = New System.Drawing.Size(602, 20)
        Me.NameButtonEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "Nombre"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique el elemento que desea ejecutar con este elemento de menu."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.NameButtonEdit.SuperTip = SuperToolTip4
        Me.NameButtonEdit.TabIndex = 8
        '
        'OptionTypeLookUpEdit
        '
        Me.OptionTypeLookUpEdit.Location = New System.Drawing.Point(139, 248)
        Me.OptionTypeLookUpEdit.MenuManager = Me.RibbonControl
        Me.OptionTypeLookUpEdit.Name = "OptionTypeLookUpEdit"
        Me.OptionTypeLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OptionTypeLookUpEdit.Properties.NullText = "[Seleccione un elemento de la lista]"
        Me.OptionTypeLookUpEdit.Size = New System.Drawing.Size(602, 20)
        Me.OptionTypeLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "Acción a Realizar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifique la acción a realizar cuando se ejecute el elemento de Menu"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.OptionTypeLookUpEdit.SuperTip = SuperToolTip5
        Me.OptionTypeLookUpEdit.TabIndex = 7
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(139, 179)
        Me.DescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.MaxLength = 50
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(602, 20)
        Me.DescriptionTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "Descripción"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifique la descripción del elemento de menú"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.DescriptionTextEdit.SuperTip = SuperToolTip6
        Me.DescriptionTextEdit.TabIndex = 6
        '
        'PromptTextEdit
        '
        Me.PromptTextEdit.Location = New System.Drawing.Point(139, 155)
        Me.PromptTextEdit.MenuManager = Me.RibbonControl
        Me.PromptTextEdit.Name = "PromptTextEdit"
        Me.PromptTextEdit.Properties.MaxLength = 35
        Me.PromptTextEdit.Size = New System.Drawing.Size(602, 20)
        Me.PromptTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem13.Text = "Letrero a Desplegar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Especifique el texto que se mostrará en la opción del menú"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.PromptTextEdit.SuperTip = SuperToolTip7
        Me.PromptTextEdit.TabIndex = 5
        '
        'PathLabelControl
        '
        Me.PathLabelControl.Location = New System.Drawing.Point(24, 45)
        Me.PathLabelControl.Name = "PathLabelControl"
        Me.PathLabelControl.Size = New System.Drawing.Size(56, 13)
        Me.PathLabelControl.StyleController = Me.GeneralLayoutControl
        Me.PathLabelControl.TabIndex = 4
        Me.PathLabelControl.Text = "Localización"
        '
        'GroupsLookUpEdit
        '
        Me.GroupsLookUpEdit.Location = New System.Drawing.Point(139, 454)
        Me.GroupsLookUpEdit.MenuManager = Me.RibbonControl
        Me.GroupsLookUpEdit.Name = "GroupsLookUpEdit"
        ToolTipTitleItem15.Text = "Ver grupos"
        ToolTipItem8.Text = "Visualiza la lista de grupos registrados."
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        ToolTipTitleItem17.Text = "Quitar grupo"
        ToolTipItem9.Text = "Quita el grupo seleccionado de esta opción."
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        EditorButtonImageOptions3.Image = CType(resources.GetObject("EditorButtonImageOptions3.Image"), System.Drawing.Image)
        EditorButtonImageOptions3.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        ToolTipTitleItem19.Text = "Permisos"
        ToolTipItem10.Text = "Permite habilitar permisos especificos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del grupo seleccionado."
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.GroupsLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, SuperToolTip8, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "", -1, True, False, False, EditorButtonImageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, SerializableAppearanceObject6, SerializableAppearanceObject7, SerializableAppearanceObject8, "", Nothing, SuperToolTip9, DevExpress.Utils.ToolTipAnchor.Default), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Permisos", -1, False, True, False, EditorButtonImageOptions3, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, SerializableAppearanceObject12, "", Nothing, SuperToolTip10, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.GroupsLookUpEdit.Properties.NullText = ""
        Me.GroupsLookUpEdit.Properties.PopupSizeable = False
        Me.GroupsLookUpEdit.Size = New System.Drawing.Size(602, 24)
        Me.GroupsLookUpEdit.StyleController = Me.GeneralLayoutControl
        Me.GroupsLookUpEdit.TabIndex = 17
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LocalizationLayoutControlGroup, Me.GeneralLayoutControlGroup, Me.AdditionalInfoLayoutControlGroup, Me.PermisosLayoutControlGroup})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(765, 502)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LocalizationLayoutControlGroup
        '
        Me.LocalizationLayoutControlGroup.CustomizationFormText = "Localización"
        Me.LocalizationLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LocalizationLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.LocalizationLayoutControlGroup.Name = "LocalizationLayoutControlGroup"
        Me.LocalizationLayoutControlGroup.Size = New System.Drawing.Size(745, 62)
        Me.LocalizationLayoutControlGroup.Text = "Localización"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PathLabelControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(721, 17)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'GeneralLayoutControlGroup
        '
        Me.GeneralLayoutControlGroup.CustomizationFormText = "Datos Generales"
        Me.GeneralLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.PromptLayoutControlItem, Me.DescriptionLayoutControlItem, Me.LayoutControlItem3, Me.ClaveLayoutControlItem})
        Me.GeneralLayoutControlGroup.Location = New System.Drawing.Point(0, 62)
        Me.GeneralLayoutControlGroup.Name = "GeneralLayoutControlGroup"
        Me.GeneralLayoutControlGroup.Size = New System.Drawing.Size(745, 141)
        Me.GeneralLayoutControlGroup.Text = "Datos Generales"
        '
        'PromptLayoutControlItem
        '
        Me.PromptLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PromptLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PromptLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PromptLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PromptLayoutControlItem.Control = Me.PromptTextEdit
        Me.PromptLayoutControlItem.CustomizationFormText = "Letrero a Desplegar"
        Me.PromptLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.PromptLayoutControlItem.Name = "PromptLayoutControlItem"
        Me.PromptLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.PromptLayoutControlItem.Text = "Letrero a Desplegar"
        Me.PromptLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionTextEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.DescriptionLayoutControlItem.Text = "Descripción:"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.IsFolderCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(721, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'ClaveLayoutControlItem
        '
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ClaveLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ClaveLayoutControlItem.Control = Me.ClaveTextEdit
        Me.ClaveLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ClaveLayoutControlItem.Name = "ClaveLayoutControlItem"
        Me.ClaveLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.ClaveLayoutControlItem.Text = "Clave:"
        Me.ClaveLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'AdditionalInfoLayoutControlGroup
        '
        Me.AdditionalInfoLayoutControlGroup.CustomizationFormText = "Datos Adicionales del Elemento"
        Me.AdditionalInfoLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.OptionTypeLayoutControlItem, Me.NameLayoutControlItem, Me.OptionDescriptionLayoutControlItem, Me.LayoutControlItem2, Me.ParametersLayoutControlItem, Me.UrlDocumentationLayoutControlItem, Me.LayoutControlItem4})
        Me.AdditionalInfoLayoutControlGroup.Location = New System.Drawing.Point(0, 203)
        Me.AdditionalInfoLayoutControlGroup.Name = "AdditionalInfoLayoutControlGroup"
        Me.AdditionalInfoLayoutControlGroup.Size = New System.Drawing.Size(745, 206)
        Me.AdditionalInfoLayoutControlGroup.Text = "Datos Adicionales del Elemento"
        '
        'OptionTypeLayoutControlItem
        '
        Me.OptionTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.OptionTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.OptionTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.OptionTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.OptionTypeLayoutControlItem.Control = Me.OptionTypeLookUpEdit
        Me.OptionTypeLayoutControlItem.CustomizationFormText = "Acción a Realizar:"
        Me.OptionTypeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.OptionTypeLayoutControlItem.Name = "OptionTypeLayoutControlItem"
        Me.OptionTypeLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.OptionTypeLayoutControlItem.Text = "Acción a Realizar:"
        Me.OptionTypeLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.NameLayoutControlItem.Control = Me.NameButtonEdit
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'OptionDescriptionLayoutControlItem
        '
        Me.OptionDescriptionLayoutControlItem.Control = Me.OptionDescriptionTextEdit
        Me.OptionDescriptionLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.OptionDescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 65)
        Me.OptionDescriptionLayoutControlItem.Name = "OptionDescriptionLayoutControlItem"
        Me.OptionDescriptionLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.OptionDescriptionLayoutControlItem.Text = "Descripción:"
        Me.OptionDescriptionLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ElementInfoLabelControl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(721, 17)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'ParametersLayoutControlItem
        '
        Me.ParametersLayoutControlItem.Control = Me.ParametersButtonEdit
        Me.ParametersLayoutControlItem.CustomizationFormText = "Parametros:"
        Me.ParametersLayoutControlItem.Location = New System.Drawing.Point(0, 89)
        Me.ParametersLayoutControlItem.Name = "ParametersLayoutControlItem"
        Me.ParametersLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.ParametersLayoutControlItem.Text = "Parametros:"
        Me.ParametersLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'UrlDocumentationLayoutControlItem
        '
        Me.UrlDocumentationLayoutControlItem.Control = Me.UrlDocumentationTextEdit
        Me.UrlDocumentationLayoutControlItem.CustomizationFormText = "Url Documentación:"
        Me.UrlDocumentationLayoutControlItem.Location = New System.Drawing.Point(0, 113)
        Me.UrlDocumentationLayoutControlItem.Name = "UrlDocumentationLayoutControlItem"
        Me.UrlDocumentationLayoutControlItem.Size = New System.Drawing.Size(721, 24)
        Me.UrlDocumentationLayoutControlItem.Text = "Url Documentación:"
        Me.UrlDocumentationLayoutControlItem.TextSize = New System.Drawing.Size(112, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.IconoImageEdit
        Me.LayoutControlItem4.CustomizationFormText = "Icono:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 137)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(721, 24)
        Me.LayoutControlItem4.Text = "Icono:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(112, 13)
        '
        'PermisosLayoutControlGroup
        '
        Me.PermisosLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.PermisosLayoutControlGroup.Location = New System.Drawing.Point(0, 409)
        Me.PermisosLayoutControlGroup.Name = "PermisosLayoutControlGroup"
        Me.PermisosLayoutControlGroup.Size = New System.Drawing.Size(745, 73)
        Me.PermisosLayoutControlGroup.Text = "Permisos"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.GroupsLookUpEdit
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(721, 28)
        Me.LayoutControlItem5.Text = "Grupo:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(112, 13)
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        '
        'MenuConfigRibbonPage
        '
        Me.MenuConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MenuConfigRibbonPageGroup})
        Me.MenuConfigRibbonPage.Name = "MenuConfigRibbonPage"
        Me.MenuConfigRibbonPage.Text = "Configuración de Menus"
        '
        'MenuConfigRibbonPageGroup
        '
        Me.MenuConfigRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.MenuConfigRibbonPageGroup.Name = "MenuConfigRibbonPageGroup"
        Me.MenuConfigRibbonPageGroup.Text = "Configuración de Menus"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem21.Text = "Guardar"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Guarda la configuración actual en la base de datos."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "RalleNia"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip11
        '
        'xESC200011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 595)
        Me.IconOptions.Icon = CType(resources.GetObject("xESC200011.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xESC200011"
        Me.Text = "Configuración de Elementos de Menú"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconoImageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsFolderCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UrlDocumentationTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionDescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PromptTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalizationLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PromptLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdditionalInfoLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametersLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UrlDocumentationLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermisosLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents MenuConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MenuConfigRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents PathLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PromptTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PromptLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LocalizationLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents OptionTypeLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents OptionTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NameButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OptionDescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OptionDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AdditionalInfoLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ElementInfoLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParametersButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ParametersLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UrlDocumentationTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UrlDocumentationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IsFolderCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IconoImageEdit As DevExpress.XtraEditors.ImageEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ClaveLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PermisosLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupsLookUpEdit As DevExpress.XtraEditors.LookUpEdit
End Class
End Namespace
