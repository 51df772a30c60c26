Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC580012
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC580012))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.MainSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ConfigurationLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.AllowEditOnGridCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowDeleteCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ReadOnlyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DisplayPreviewButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.EmailTemplateButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.DisplayEmailButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowMultiselectionCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.DisplayExcelButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ProcessesSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AllowEditCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowNewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.FilterButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.SourceIdButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.SourceTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TitleTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.OptionsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.FilterLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AllowNewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AllowEditLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DisplayExcelButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AllowMultiSelectLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DisplayEmailButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmailTemplateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DisplayPreviewButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PrincipalLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TitleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SourceTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SourceIdLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Clave = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SubsetConfigXtraUserControl1 = New SubsetConfigXtraUserControl()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SubsetConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MainRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CicloDeFirmasButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.CicloDeFirmasLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainerControl.SuspendLayout()
        CType(Me.ConfigurationLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigurationLayoutControl.SuspendLayout()
        CType(Me.AllowEditOnGridCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReadOnlyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayPreviewButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTemplateButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayEmailButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowMultiselectionCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayExcelButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceIdButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionsLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowNewLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowEditLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayExcelButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowMultiSelectLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayEmailButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTemplateLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayPreviewButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrincipalLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceIdLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CicloDeFirmasButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CicloDeFirmasLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.SubsetConfigRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainSplitContainerControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'MainSplitContainerControl
        '
        Me.MainSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainerControl.Name = "MainSplitContainerControl"
        '
        'MainSplitContainerControl.Panel1
        '
        Me.MainSplitContainerControl.Panel1.Controls.Add(Me.ConfigurationLayoutControl)
        Me.MainSplitContainerControl.Panel1.Text = "Panel1"
        '
        'MainSplitContainerControl.Panel2
        '
        Me.MainSplitContainerControl.Panel2.Appearance.BackColor = System.Drawing.Color.White
        Me.MainSplitContainerControl.Panel2.Appearance.Options.UseBackColor = True
        Me.MainSplitContainerControl.Panel2.Controls.Add(Me.SubsetConfigXtraUserControl1)
        Me.MainSplitContainerControl.Panel2.Text = "Panel2"
        Me.MainSplitContainerControl.Size = New System.Drawing.Size(782, 417)
        Me.MainSplitContainerControl.SplitterPosition = 291
        Me.MainSplitContainerControl.TabIndex = 6
        Me.MainSplitContainerControl.Text = "SplitContainerControl1"
        '
        'ConfigurationLayoutControl
        '
        Me.ConfigurationLayoutControl.Controls.Add(Me.CicloDeFirmasButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.AllowEditOnGridCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.AllowDeleteCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.ReadOnlyCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.CodeTextEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.DisplayPreviewButtonCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.EmailTemplateButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.DisplayEmailButtonCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.AllowMultiselectionCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.DisplayExcelButtonCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.ProcessesSimpleButton)
        Me.ConfigurationLayoutControl.Controls.Add(Me.AllowEditCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.AllowNewCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.FilterButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.SourceIdButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.SourceTypeComboBoxEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.TitleTextEdit)
        Me.ConfigurationLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigurationLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ConfigurationLayoutControl.Name = "ConfigurationLayoutControl"
        Me.ConfigurationLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ConfigurationLayoutControl.Root = Me.LayoutControlGroup1
        Me.ConfigurationLayoutControl.Size = New System.Drawing.Size(291, 417)
        Me.ConfigurationLayoutControl.TabIndex = 0
        Me.ConfigurationLayoutControl.Text = "LayoutControl1"
        '
        'AllowEditOnGridCheckEdit
        '
        Me.AllowEditOnGridCheckEdit.Location = New System.Drawing.Point(24, 185)
        Me.AllowEditOnGridCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowEditOnGridCheckEdit.Name = "AllowEditOnGridCheckEdit"
        Me.AllowEditOnGridCheckEdit.Properties.Caption = "Permitir editar en grid"
        Me.AllowEditOnGridCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.AllowEditOnGridCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowEditOnGridCheckEdit.TabIndex = 19
        '
        'AllowDeleteCheckEdit
        '
        Me.AllowDeleteCheckEdit.Location = New System.Drawing.Point(24, 208)
        Me.AllowDeleteCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowDeleteCheckEdit.Name = "AllowDeleteCheckEdit"
        Me.AllowDeleteCheckEdit.Properties.Caption = "Permitir eliminar"
        Me.AllowDeleteCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.AllowDeleteCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowDeleteCheckEdit.TabIndex = 18
        '
        'ReadOnlyCheckEdit
        '
        Me.ReadOnlyCheckEdit.Location = New System.Drawing.Point(24, 231)
        Me.ReadOnlyCheckEdit.MenuManager = Me.RibbonControl
        Me.ReadOnlyCheckEdit.Name = "ReadOnlyCheckEdit"
        Me.ReadOnlyCheckEdit.Properties.Caption = "Solo Lectura"
        Me.ReadOnlyCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.ReadOnlyCheckEdit.StyleController = Me.ConfigurationLayoutControl
        ToolTipTitleItem1.Text = "Solo Lectura"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica si puede abrirse la edición pero inidicando a los campos que deben estar c" &
    "omo solo lectura."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ReadOnlyCheckEdit.SuperTip = SuperToolTip1
        Me.ReadOnlyCheckEdit.TabIndex = 17
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(110, -24)
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.Mask.BeepOnError = True
        Me.CodeTextEdit.Properties.Mask.EditMask = "xxxxxxxxxxxxxxxxxxx"
        Me.CodeTextEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.CodeTextEdit.Properties.MaxLength = 50
        Me.CodeTextEdit.Size = New System.Drawing.Size(140, 20)
        Me.CodeTextEdit.StyleController = Me.ConfigurationLayoutControl
        Me.CodeTextEdit.TabIndex = 16
        '
        'DisplayPreviewButtonCheckEdit
        '
        Me.DisplayPreviewButtonCheckEdit.Location = New System.Drawing.Point(24, 300)
        Me.DisplayPreviewButtonCheckEdit.Name = "DisplayPreviewButtonCheckEdit"
        Me.DisplayPreviewButtonCheckEdit.Properties.Caption = "Desplegar botón vista previa"
        Me.DisplayPreviewButtonCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.DisplayPreviewButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayPreviewButtonCheckEdit.TabIndex = 15
        '
        'EmailTemplateButtonEdit
        '
        Me.EmailTemplateButtonEdit.Location = New System.Drawing.Point(110, 346)
        Me.EmailTemplateButtonEdit.Name = "EmailTemplateButtonEdit"
        Me.EmailTemplateButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EmailTemplateButtonEdit.Size = New System.Drawing.Size(140, 20)
        Me.EmailTemplateButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.EmailTemplateButtonEdit.TabIndex = 13
        '
        'DisplayEmailButtonCheckEdit
        '
        Me.DisplayEmailButtonCheckEdit.Location = New System.Drawing.Point(24, 323)
        Me.DisplayEmailButtonCheckEdit.Name = "DisplayEmailButtonCheckEdit"
        Me.DisplayEmailButtonCheckEdit.Properties.Caption = "Desplegar boton email"
        Me.DisplayEmailButtonCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.DisplayEmailButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayEmailButtonCheckEdit.TabIndex = 12
        '
        'AllowMultiselectionCheckEdit
        '
        Me.AllowMultiselectionCheckEdit.Location = New System.Drawing.Point(24, 277)
        Me.AllowMultiselectionCheckEdit.Name = "AllowMultiselectionCheckEdit"
        Me.AllowMultiselectionCheckEdit.Properties.Caption = "Permitir multiseleccion"
        Me.AllowMultiselectionCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.AllowMultiselectionCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowMultiselectionCheckEdit.TabIndex = 11
        '
        'DisplayExcelButtonCheckEdit
        '
        Me.DisplayExcelButtonCheckEdit.Location = New System.Drawing.Point(24, 254)
        Me.DisplayExcelButtonCheckEdit.Name = "DisplayExcelButtonCheckEdit"
        Me.DisplayExcelButtonCheckEdit.Properties.Caption = "Desplegar boton excel"
        Me.DisplayExcelButtonCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.DisplayExcelButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayExcelButtonCheckEdit.TabIndex = 10
        '
        'ProcessesSimpleButton
        '
        Me.ProcessesSimpleButton.Location = New System.Drawing.Point(24, 394)
        Me.ProcessesSimpleButton.Name = "ProcessesSimpleButton"
        Me.ProcessesSimpleButton.Size = New System.Drawing.Size(226, 22)
        Me.ProcessesSimpleButton.StyleController = Me.ConfigurationLayoutControl
        Me.ProcessesSimpleButton.TabIndex = 14
        Me.ProcessesSimpleButton.Text = "Procesos..."
        Me.ProcessesSimpleButton.Visible = False
        '
        'AllowEditCheckEdit
        '
        Me.AllowEditCheckEdit.Location = New System.Drawing.Point(24, 162)
        Me.AllowEditCheckEdit.Name = "AllowEditCheckEdit"
        Me.AllowEditCheckEdit.Properties.Caption = "Permitir editar"
        Me.AllowEditCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.AllowEditCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowEditCheckEdit.TabIndex = 9
        '
        'AllowNewCheckEdit
        '
        Me.AllowNewCheckEdit.Location = New System.Drawing.Point(24, 139)
        Me.AllowNewCheckEdit.Name = "AllowNewCheckEdit"
        Me.AllowNewCheckEdit.Properties.Caption = "Permitir nuevos"
        Me.AllowNewCheckEdit.Size = New System.Drawing.Size(226, 19)
        Me.AllowNewCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowNewCheckEdit.TabIndex = 8
        '
        'FilterButtonEdit
        '
        Me.FilterButtonEdit.Location = New System.Drawing.Point(110, 115)
        Me.FilterButtonEdit.Name = "FilterButtonEdit"
        Me.FilterButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterButtonEdit.Size = New System.Drawing.Size(140, 20)
        Me.FilterButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.FilterButtonEdit.TabIndex = 7
        '
        'SourceIdButtonEdit
        '
        Me.SourceIdButtonEdit.Location = New System.Drawing.Point(110, 48)
        Me.SourceIdButtonEdit.Name = "SourceIdButtonEdit"
        Me.SourceIdButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SourceIdButtonEdit.Size = New System.Drawing.Size(140, 20)
        Me.SourceIdButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceIdButtonEdit.TabIndex = 6
        '
        'SourceTypeComboBoxEdit
        '
        Me.SourceTypeComboBoxEdit.Location = New System.Drawing.Point(110, 24)
        Me.SourceTypeComboBoxEdit.Name = "SourceTypeComboBoxEdit"
        Me.SourceTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SourceTypeComboBoxEdit.Size = New System.Drawing.Size(140, 20)
        Me.SourceTypeComboBoxEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceTypeComboBoxEdit.TabIndex = 5
        '
        'TitleTextEdit
        '
        Me.TitleTextEdit.Location = New System.Drawing.Point(110, 0)
        Me.TitleTextEdit.Name = "TitleTextEdit"
        Me.TitleTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TitleTextEdit.Properties.MaxLength = 50
        Me.TitleTextEdit.Size = New System.Drawing.Size(140, 20)
        Me.TitleTextEdit.StyleController = Me.ConfigurationLayoutControl
        Me.TitleTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.OptionsLayoutControlGroup, Me.PrincipalLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, -67)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(274, 507)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'OptionsLayoutControlGroup
        '
        Me.OptionsLayoutControlGroup.CustomizationFormText = "Opciones"
        Me.OptionsLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.FilterLayoutControlItem, Me.AllowNewLayoutControlItem, Me.AllowEditLayoutControlItem, Me.DisplayExcelButtonLayoutControlItem, Me.AllowMultiSelectLayoutControlItem, Me.DisplayEmailButtonLayoutControlItem, Me.EmailTemplateLayoutControlItem, Me.LayoutControlItem6, Me.DisplayPreviewButtonLayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.CicloDeFirmasLayoutControlItem})
        Me.OptionsLayoutControlGroup.Location = New System.Drawing.Point(0, 139)
        Me.OptionsLayoutControlGroup.Name = "OptionsLayoutControlGroup"
        Me.OptionsLayoutControlGroup.Size = New System.Drawing.Size(254, 348)
        Me.OptionsLayoutControlGroup.Text = "Opciones"
        Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'FilterLayoutControlItem
        '
        Me.FilterLayoutControlItem.Control = Me.FilterButtonEdit
        Me.FilterLayoutControlItem.CustomizationFormText = "Filtro:"
        Me.FilterLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.FilterLayoutControlItem.Name = "FilterLayoutControlItem"
        Me.FilterLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.FilterLayoutControlItem.Text = "Filtro:"
        Me.FilterLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'AllowNewLayoutControlItem
        '
        Me.AllowNewLayoutControlItem.Control = Me.AllowNewCheckEdit
        Me.AllowNewLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.AllowNewLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.AllowNewLayoutControlItem.Name = "AllowNewLayoutControlItem"
        Me.AllowNewLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.AllowNewLayoutControlItem.Text = "Permitir nuevos"
        Me.AllowNewLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowNewLayoutControlItem.TextToControlDistance = 0
        Me.AllowNewLayoutControlItem.TextVisible = False
        '
        'AllowEditLayoutControlItem
        '
        Me.AllowEditLayoutControlItem.Control = Me.AllowEditCheckEdit
        Me.AllowEditLayoutControlItem.CustomizationFormText = "LayoutControlItem2"
        Me.AllowEditLayoutControlItem.Location = New System.Drawing.Point(0, 47)
        Me.AllowEditLayoutControlItem.Name = "AllowEditLayoutControlItem"
        Me.AllowEditLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.AllowEditLayoutControlItem.Text = "Permitir editar"
        Me.AllowEditLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowEditLayoutControlItem.TextToControlDistance = 0
        Me.AllowEditLayoutControlItem.TextVisible = False
        '
        'DisplayExcelButtonLayoutControlItem
        '
        Me.DisplayExcelButtonLayoutControlItem.Control = Me.DisplayExcelButtonCheckEdit
        Me.DisplayExcelButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem3"
        Me.DisplayExcelButtonLayoutControlItem.Location = New System.Drawing.Point(0, 139)
        Me.DisplayExcelButtonLayoutControlItem.Name = "DisplayExcelButtonLayoutControlItem"
        Me.DisplayExcelButtonLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.DisplayExcelButtonLayoutControlItem.Text = "Desplegar excel"
        Me.DisplayExcelButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayExcelButtonLayoutControlItem.TextToControlDistance = 0
        Me.DisplayExcelButtonLayoutControlItem.TextVisible = False
        '
        'AllowMultiSelectLayoutControlItem
        '
        Me.AllowMultiSelectLayoutControlItem.Control = Me.AllowMultiselectionCheckEdit
        Me.AllowMultiSelectLayoutControlItem.CustomizationFormText = "LayoutControlItem4"
        Me.AllowMultiSelectLayoutControlItem.Location = New System.Drawing.Point(0, 162)
        Me.AllowMultiSelectLayoutControlItem.Name = "AllowMultiSelectLayoutControlItem"
        Me.AllowMultiSelectLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.AllowMultiSelectLayoutControlItem.Text = "AllowMultiSelectLayoutControlItem"
        Me.AllowMultiSelectLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowMultiSelectLayoutControlItem.TextToControlDistance = 0
        Me.AllowMultiSelectLayoutControlItem.TextVisible = False
        '
        'DisplayEmailButtonLayoutControlItem
        '
        Me.DisplayEmailButtonLayoutControlItem.Control = Me.DisplayEmailButtonCheckEdit
        Me.DisplayEmailButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem5"
        Me.DisplayEmailButtonLayoutControlItem.Location = New System.Drawing.Point(0, 208)
        Me.DisplayEmailButtonLayoutControlItem.Name = "DisplayEmailButtonLayoutControlItem"
        Me.DisplayEmailButtonLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.DisplayEmailButtonLayoutControlItem.Text = "DisplayEmailButtonLayoutControlItem"
        Me.DisplayEmailButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayEmailButtonLayoutControlItem.TextToControlDistance = 0
        Me.DisplayEmailButtonLayoutControlItem.TextVisible = False
        '
        'EmailTemplateLayoutControlItem
        '
        Me.EmailTemplateLayoutControlItem.Control = Me.EmailTemplateButtonEdit
        Me.EmailTemplateLayoutControlItem.CustomizationFormText = "Plantilla email:"
        Me.EmailTemplateLayoutControlItem.Location = New System.Drawing.Point(0, 231)
        Me.EmailTemplateLayoutControlItem.Name = "EmailTemplateLayoutControlItem"
        Me.EmailTemplateLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.EmailTemplateLayoutControlItem.Text = "Plantilla email:"
        Me.EmailTemplateLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ProcessesSimpleButton
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 279)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(230, 26)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'DisplayPreviewButtonLayoutControlItem
        '
        Me.DisplayPreviewButtonLayoutControlItem.Control = Me.DisplayPreviewButtonCheckEdit
        Me.DisplayPreviewButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem7"
        Me.DisplayPreviewButtonLayoutControlItem.Location = New System.Drawing.Point(0, 185)
        Me.DisplayPreviewButtonLayoutControlItem.Name = "DisplayPreviewButtonLayoutControlItem"
        Me.DisplayPreviewButtonLayoutControlItem.Size = New System.Drawing.Size(230, 23)
        Me.DisplayPreviewButtonLayoutControlItem.Text = "DisplayPreviewButtonLayoutControlItem"
        Me.DisplayPreviewButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayPreviewButtonLayoutControlItem.TextToControlDistance = 0
        Me.DisplayPreviewButtonLayoutControlItem.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ReadOnlyCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 116)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(230, 23)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.AllowDeleteCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(230, 23)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AllowEditOnGridCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(230, 23)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'PrincipalLayoutControlGroup
        '
        Me.PrincipalLayoutControlGroup.CustomizationFormText = "Principal"
        Me.PrincipalLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TitleLayoutControlItem, Me.SourceTypeLayoutControlItem, Me.SourceIdLayoutControlItem, Me.Clave})
        Me.PrincipalLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.PrincipalLayoutControlGroup.Name = "PrincipalLayoutControlGroup"
        Me.PrincipalLayoutControlGroup.Size = New System.Drawing.Size(254, 139)
        Me.PrincipalLayoutControlGroup.Text = "Principal"
        '
        'TitleLayoutControlItem
        '
        Me.TitleLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.TitleLayoutControlItem.Control = Me.TitleTextEdit
        Me.TitleLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.TitleLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.TitleLayoutControlItem.Name = "TitleLayoutControlItem"
        Me.TitleLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.TitleLayoutControlItem.Text = "Nombre:"
        Me.TitleLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'SourceTypeLayoutControlItem
        '
        Me.SourceTypeLayoutControlItem.Control = Me.SourceTypeComboBoxEdit
        Me.SourceTypeLayoutControlItem.CustomizationFormText = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.SourceTypeLayoutControlItem.Name = "SourceTypeLayoutControlItem"
        Me.SourceTypeLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.SourceTypeLayoutControlItem.Text = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'SourceIdLayoutControlItem
        '
        Me.SourceIdLayoutControlItem.Control = Me.SourceIdButtonEdit
        Me.SourceIdLayoutControlItem.CustomizationFormText = "Fuente de datos:"
        Me.SourceIdLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.SourceIdLayoutControlItem.Name = "SourceIdLayoutControlItem"
        Me.SourceIdLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.SourceIdLayoutControlItem.Text = "Fuente de datos:"
        Me.SourceIdLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'Clave
        '
        Me.Clave.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Clave.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.Clave.AppearanceItemCaption.Options.UseFont = True
        Me.Clave.AppearanceItemCaption.Options.UseForeColor = True
        Me.Clave.Control = Me.CodeTextEdit
        Me.Clave.CustomizationFormText = "er"
        Me.Clave.Location = New System.Drawing.Point(0, 0)
        Me.Clave.Name = "Clave"
        Me.Clave.Size = New System.Drawing.Size(230, 24)
        Me.Clave.Text = "Clave:"
        Me.Clave.TextSize = New System.Drawing.Size(83, 13)
        '
        'SubsetConfigXtraUserControl1
        '
        Me.SubsetConfigXtraUserControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubsetConfigXtraUserControl1.Location = New System.Drawing.Point(13, 14)
        Me.SubsetConfigXtraUserControl1.Name = "SubsetConfigXtraUserControl1"
        Me.SubsetConfigXtraUserControl1.Size = New System.Drawing.Size(460, 278)
        Me.SubsetConfigXtraUserControl1.TabIndex = 0
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Save.png")
        '
        'SubsetConfigRibbonPage
        '
        Me.SubsetConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MainRibbonPageGroup})
        Me.SubsetConfigRibbonPage.Name = "SubsetConfigRibbonPage"
        Me.SubsetConfigRibbonPage.Text = "Configuracion Subconjuntos"
        '
        'MainRibbonPageGroup
        '
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.MainRibbonPageGroup.Name = "MainRibbonPageGroup"
        Me.MainRibbonPageGroup.Text = "Principal"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 4
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem3.Text = "Guardar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Guarda la configuración del subconjunto en la base de datos."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip2
        '
        'CicloDeFirmasButtonEdit
        '
        Me.CicloDeFirmasButtonEdit.Location = New System.Drawing.Point(110, 370)
        Me.CicloDeFirmasButtonEdit.MenuManager = Me.RibbonControl
        Me.CicloDeFirmasButtonEdit.Name = "CicloDeFirmasButtonEdit"
        Me.CicloDeFirmasButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.CicloDeFirmasButtonEdit.Size = New System.Drawing.Size(140, 20)
        Me.CicloDeFirmasButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.CicloDeFirmasButtonEdit.TabIndex = 20
        '
        'CicloDeFirmasLayoutControlItem
        '
        Me.CicloDeFirmasLayoutControlItem.Control = Me.CicloDeFirmasButtonEdit
        Me.CicloDeFirmasLayoutControlItem.CustomizationFormText = "Ciclo de Firmas:"
        Me.CicloDeFirmasLayoutControlItem.Location = New System.Drawing.Point(0, 255)
        Me.CicloDeFirmasLayoutControlItem.Name = "CicloDeFirmasLayoutControlItem"
        Me.CicloDeFirmasLayoutControlItem.Size = New System.Drawing.Size(230, 24)
        Me.CicloDeFirmasLayoutControlItem.Text = "Ciclo de Firmas:"
        Me.CicloDeFirmasLayoutControlItem.TextSize = New System.Drawing.Size(83, 13)
        '
        'xEBC580012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC580012"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainerControl.ResumeLayout(False)
        CType(Me.ConfigurationLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigurationLayoutControl.ResumeLayout(False)
        CType(Me.AllowEditOnGridCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReadOnlyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayPreviewButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTemplateButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayEmailButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowMultiselectionCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayExcelButtonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceIdButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionsLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowNewLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowEditLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayExcelButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowMultiSelectLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayEmailButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTemplateLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayPreviewButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrincipalLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceIdLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CicloDeFirmasButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CicloDeFirmasLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ConfigurationLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DisplayPreviewButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmailTemplateButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DisplayEmailButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowMultiselectionCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DisplayExcelButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ProcessesSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AllowEditCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowNewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents FilterButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SourceIdButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SourceTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TitleTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents OptionsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FilterLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowNewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowEditLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayExcelButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowMultiSelectLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayEmailButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmailTemplateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayPreviewButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PrincipalLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TitleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceIdLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Clave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SubsetConfigXtraUserControl1 As SubsetConfigXtraUserControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SubsetConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MainRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ReadOnlyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowDeleteCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowEditOnGridCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CicloDeFirmasButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents CicloDeFirmasLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
