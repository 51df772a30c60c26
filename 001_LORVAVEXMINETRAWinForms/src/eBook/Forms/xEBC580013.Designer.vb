Imports LORVAVEX.MINETRA.WinForms.eBook.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
Partial Class xEBC580013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC580013))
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
        MainSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        ConfigurationLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        EjecutarAlDobleClickButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        CheckEditDetalle = New DevExpress.XtraEditors.CheckEdit()
        CicloDeFirmasButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        AllowEditOnGridCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        AllowDeleteCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        ReadOnlyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        DisplayPreviewButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        EmailTemplateButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        DisplayEmailButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        AllowMultiselectionCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        DisplayExcelButtonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        ProcessesSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        AllowEditCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        AllowNewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        FilterButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        SourceIdButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        SourceTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        TitleTextEdit = New DevExpress.XtraEditors.TextEdit()
        SourceType2ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        SourceId2ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        TextEditCampoRelacionEnc = New DevExpress.XtraEditors.ButtonEdit()
        TextEditCampoRelacionDet = New DevExpress.XtraEditors.ButtonEdit()
        LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        OptionsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        FilterLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        AllowNewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        AllowEditLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        DisplayExcelButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        AllowMultiSelectLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        DisplayEmailButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EmailTemplateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        DisplayPreviewButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CicloDeFirmasLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        PrincipalLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        TitleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        SourceTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        SourceIdLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Clave = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlIteCampoRelacionPrin = New DevExpress.XtraLayout.LayoutControlItem()
        SecundarioLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        SourceTypeLayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        SourceIdLayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        EjecutarEnDobeClickLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        FieldPropertyGridControl = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        SubsetConfigXtraUserControl1 = New SubsetConfigXtraUserControl()
        LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        SubsetConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        MainRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        GenerateFileCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainerControl.SuspendLayout()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage1.SuspendLayout()
        CType(Me.ConfigurationLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigurationLayoutControl.SuspendLayout()
        CType(Me.EjecutarAlDobleClickButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditDetalle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CicloDeFirmasButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.SourceType2ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceId2ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditCampoRelacionEnc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEditCampoRelacionDet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.CicloDeFirmasLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrincipalLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceIdLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlIteCampoRelacionPrin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecundarioLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceTypeLayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SourceIdLayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EjecutarEnDobeClickLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.FieldPropertyGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GenerateFileCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.SubsetConfigRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(823, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainSplitContainerControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(823, 418)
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
        Me.MainSplitContainerControl.Panel1.Controls.Add(Me.TabPane1)
        Me.MainSplitContainerControl.Panel1.Text = "Panel1"
        '
        'MainSplitContainerControl.Panel2
        '
        Me.MainSplitContainerControl.Panel2.Appearance.BackColor = System.Drawing.Color.White
        Me.MainSplitContainerControl.Panel2.Appearance.Options.UseBackColor = True
        Me.MainSplitContainerControl.Panel2.Controls.Add(Me.SubsetConfigXtraUserControl1)
        Me.MainSplitContainerControl.Panel2.Text = "Panel2"
        Me.MainSplitContainerControl.Size = New System.Drawing.Size(823, 418)
        Me.MainSplitContainerControl.SplitterPosition = 377
        Me.MainSplitContainerControl.TabIndex = 6
        Me.MainSplitContainerControl.Text = "SplitContainerControl1"
        '
        'TabPane1
        '
        Me.TabPane1.AllowCollapse = DevExpress.Utils.DefaultBoolean.[Default]
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(0, 0)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage1, Me.TabNavigationPage2})
        Me.TabPane1.RegularSize = New System.Drawing.Size(377, 418)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage1
        Me.TabPane1.Size = New System.Drawing.Size(377, 418)
        Me.TabPane1.TabIndex = 0
        Me.TabPane1.Text = "TabPane1"
        '
        'TabNavigationPage1
        '
        Me.TabNavigationPage1.Caption = "Principal"
        Me.TabNavigationPage1.Controls.Add(Me.ConfigurationLayoutControl)
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Size = New System.Drawing.Size(377, 391)
        '
        'ConfigurationLayoutControl
        '
        Me.ConfigurationLayoutControl.Controls.Add(Me.GenerateFileCheckEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.EjecutarAlDobleClickButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.CheckEditDetalle)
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
        Me.ConfigurationLayoutControl.Controls.Add(Me.SourceType2ComboBoxEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.SourceId2ButtonEdit)
        Me.ConfigurationLayoutControl.Controls.Add(Me.TextEditCampoRelacionEnc)
        Me.ConfigurationLayoutControl.Controls.Add(Me.TextEditCampoRelacionDet)
        Me.ConfigurationLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigurationLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ConfigurationLayoutControl.Name = "ConfigurationLayoutControl"
        Me.ConfigurationLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(954, 181, 650, 400))
        Me.ConfigurationLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ConfigurationLayoutControl.Root = Me.LayoutControlGroup1
        Me.ConfigurationLayoutControl.Size = New System.Drawing.Size(377, 391)
        Me.ConfigurationLayoutControl.TabIndex = 0
        Me.ConfigurationLayoutControl.Text = "LayoutControl1"
        '
        'EjecutarAlDobleClickButtonEdit
        '
        Me.EjecutarAlDobleClickButtonEdit.Enabled = False
        Me.EjecutarAlDobleClickButtonEdit.Location = New System.Drawing.Point(129, -23)
        Me.EjecutarAlDobleClickButtonEdit.MenuManager = Me.RibbonControl
        Me.EjecutarAlDobleClickButtonEdit.Name = "EjecutarAlDobleClickButtonEdit"
        Me.EjecutarAlDobleClickButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EjecutarAlDobleClickButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.EjecutarAlDobleClickButtonEdit.StyleController = Me.ConfigurationLayoutControl
        ToolTipTitleItem7.Text = "Ejecutar al DobleClick"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indica que elemento se debe ejecutar cuando el usuario hace doble click en uno de" & " los registros de detalle."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem7)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.EjecutarAlDobleClickButtonEdit.SuperTip = SuperToolTip4
        Me.EjecutarAlDobleClickButtonEdit.TabIndex = 24
        '
        'CheckEditDetalle
        '
        Me.CheckEditDetalle.Location = New System.Drawing.Point(24, -184)
        Me.CheckEditDetalle.MenuManager = Me.RibbonControl
        Me.CheckEditDetalle.Name = "CheckEditDetalle"
        Me.CheckEditDetalle.Properties.Caption = "Activar Detalle"
        Me.CheckEditDetalle.Size = New System.Drawing.Size(312, 19)
        Me.CheckEditDetalle.StyleController = Me.ConfigurationLayoutControl
        Me.CheckEditDetalle.TabIndex = 21
        '
        'CicloDeFirmasButtonEdit
        '
        Me.CicloDeFirmasButtonEdit.Location = New System.Drawing.Point(129, 321)
        Me.CicloDeFirmasButtonEdit.MenuManager = Me.RibbonControl
        Me.CicloDeFirmasButtonEdit.Name = "CicloDeFirmasButtonEdit"
        Me.CicloDeFirmasButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.CicloDeFirmasButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.CicloDeFirmasButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.CicloDeFirmasButtonEdit.TabIndex = 20
        '
        'AllowEditOnGridCheckEdit
        '
        Me.AllowEditOnGridCheckEdit.Location = New System.Drawing.Point(24, 113)
        Me.AllowEditOnGridCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowEditOnGridCheckEdit.Name = "AllowEditOnGridCheckEdit"
        Me.AllowEditOnGridCheckEdit.Properties.Caption = "Permitir editar en grid"
        Me.AllowEditOnGridCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.AllowEditOnGridCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowEditOnGridCheckEdit.TabIndex = 19
        '
        'AllowDeleteCheckEdit
        '
        Me.AllowDeleteCheckEdit.Location = New System.Drawing.Point(24, 136)
        Me.AllowDeleteCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowDeleteCheckEdit.Name = "AllowDeleteCheckEdit"
        Me.AllowDeleteCheckEdit.Properties.Caption = "Permitir eliminar"
        Me.AllowDeleteCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.AllowDeleteCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowDeleteCheckEdit.TabIndex = 18
        '
        'ReadOnlyCheckEdit
        '
        Me.ReadOnlyCheckEdit.Location = New System.Drawing.Point(24, 159)
        Me.ReadOnlyCheckEdit.MenuManager = Me.RibbonControl
        Me.ReadOnlyCheckEdit.Name = "ReadOnlyCheckEdit"
        Me.ReadOnlyCheckEdit.Properties.Caption = "Solo Lectura"
        Me.ReadOnlyCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.ReadOnlyCheckEdit.StyleController = Me.ConfigurationLayoutControl
        ToolTipTitleItem9.Text = "Solo Lectura"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Indica si puede abrirse la edición pero inidicando a los campos que deben estar c" & "omo solo lectura."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem8)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ReadOnlyCheckEdit.SuperTip = SuperToolTip5
        Me.ReadOnlyCheckEdit.TabIndex = 17
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(129, -280)
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.Mask.BeepOnError = True
        Me.CodeTextEdit.Properties.Mask.EditMask = "xxxxxxxxxxxxxxxxxxx"
        Me.CodeTextEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.CodeTextEdit.Properties.MaxLength = 50
        Me.CodeTextEdit.Size = New System.Drawing.Size(207, 20)
        Me.CodeTextEdit.StyleController = Me.ConfigurationLayoutControl
        Me.CodeTextEdit.TabIndex = 16
        '
        'DisplayPreviewButtonCheckEdit
        '
        Me.DisplayPreviewButtonCheckEdit.Location = New System.Drawing.Point(24, 228)
        Me.DisplayPreviewButtonCheckEdit.Name = "DisplayPreviewButtonCheckEdit"
        Me.DisplayPreviewButtonCheckEdit.Properties.Caption = "Desplegar botón vista previa"
        Me.DisplayPreviewButtonCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.DisplayPreviewButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayPreviewButtonCheckEdit.TabIndex = 15
        '
        'EmailTemplateButtonEdit
        '
        Me.EmailTemplateButtonEdit.Location = New System.Drawing.Point(129, 297)
        Me.EmailTemplateButtonEdit.Name = "EmailTemplateButtonEdit"
        Me.EmailTemplateButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EmailTemplateButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.EmailTemplateButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.EmailTemplateButtonEdit.TabIndex = 13
        '
        'DisplayEmailButtonCheckEdit
        '
        Me.DisplayEmailButtonCheckEdit.Location = New System.Drawing.Point(24, 251)
        Me.DisplayEmailButtonCheckEdit.Name = "DisplayEmailButtonCheckEdit"
        Me.DisplayEmailButtonCheckEdit.Properties.Caption = "Desplegar boton email"
        Me.DisplayEmailButtonCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.DisplayEmailButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayEmailButtonCheckEdit.TabIndex = 12
        '
        'AllowMultiselectionCheckEdit
        '
        Me.AllowMultiselectionCheckEdit.Location = New System.Drawing.Point(24, 205)
        Me.AllowMultiselectionCheckEdit.Name = "AllowMultiselectionCheckEdit"
        Me.AllowMultiselectionCheckEdit.Properties.Caption = "Permitir multiseleccion"
        Me.AllowMultiselectionCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.AllowMultiselectionCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowMultiselectionCheckEdit.TabIndex = 11
        '
        'DisplayExcelButtonCheckEdit
        '
        Me.DisplayExcelButtonCheckEdit.Location = New System.Drawing.Point(24, 182)
        Me.DisplayExcelButtonCheckEdit.Name = "DisplayExcelButtonCheckEdit"
        Me.DisplayExcelButtonCheckEdit.Properties.Caption = "Desplegar boton excel"
        Me.DisplayExcelButtonCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.DisplayExcelButtonCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.DisplayExcelButtonCheckEdit.TabIndex = 10
        '
        'ProcessesSimpleButton
        '
        Me.ProcessesSimpleButton.Location = New System.Drawing.Point(24, 345)
        Me.ProcessesSimpleButton.Name = "ProcessesSimpleButton"
        Me.ProcessesSimpleButton.Size = New System.Drawing.Size(312, 22)
        Me.ProcessesSimpleButton.StyleController = Me.ConfigurationLayoutControl
        Me.ProcessesSimpleButton.TabIndex = 14
        Me.ProcessesSimpleButton.Text = "Procesos..."
        Me.ProcessesSimpleButton.Visible = False
        '
        'AllowEditCheckEdit
        '
        Me.AllowEditCheckEdit.Location = New System.Drawing.Point(24, 90)
        Me.AllowEditCheckEdit.Name = "AllowEditCheckEdit"
        Me.AllowEditCheckEdit.Properties.Caption = "Permitir editar"
        Me.AllowEditCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.AllowEditCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowEditCheckEdit.TabIndex = 9
        '
        'AllowNewCheckEdit
        '
        Me.AllowNewCheckEdit.Location = New System.Drawing.Point(24, 67)
        Me.AllowNewCheckEdit.Name = "AllowNewCheckEdit"
        Me.AllowNewCheckEdit.Properties.Caption = "Permitir nuevos"
        Me.AllowNewCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.AllowNewCheckEdit.StyleController = Me.ConfigurationLayoutControl
        Me.AllowNewCheckEdit.TabIndex = 8
        '
        'FilterButtonEdit
        '
        Me.FilterButtonEdit.Location = New System.Drawing.Point(129, 43)
        Me.FilterButtonEdit.Name = "FilterButtonEdit"
        Me.FilterButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.FilterButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.FilterButtonEdit.TabIndex = 7
        '
        'SourceIdButtonEdit
        '
        Me.SourceIdButtonEdit.Location = New System.Drawing.Point(129, -208)
        Me.SourceIdButtonEdit.Name = "SourceIdButtonEdit"
        Me.SourceIdButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SourceIdButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.SourceIdButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceIdButtonEdit.TabIndex = 6
        '
        'SourceTypeComboBoxEdit
        '
        Me.SourceTypeComboBoxEdit.Location = New System.Drawing.Point(129, -232)
        Me.SourceTypeComboBoxEdit.Name = "SourceTypeComboBoxEdit"
        Me.SourceTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SourceTypeComboBoxEdit.Size = New System.Drawing.Size(207, 20)
        Me.SourceTypeComboBoxEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceTypeComboBoxEdit.TabIndex = 5
        '
        'TitleTextEdit
        '
        Me.TitleTextEdit.Location = New System.Drawing.Point(129, -256)
        Me.TitleTextEdit.Name = "TitleTextEdit"
        Me.TitleTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TitleTextEdit.Properties.MaxLength = 50
        Me.TitleTextEdit.Size = New System.Drawing.Size(207, 20)
        Me.TitleTextEdit.StyleController = Me.ConfigurationLayoutControl
        Me.TitleTextEdit.TabIndex = 4
        '
        'SourceType2ComboBoxEdit
        '
        Me.SourceType2ComboBoxEdit.Location = New System.Drawing.Point(129, -95)
        Me.SourceType2ComboBoxEdit.Name = "SourceType2ComboBoxEdit"
        Me.SourceType2ComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SourceType2ComboBoxEdit.Size = New System.Drawing.Size(207, 20)
        Me.SourceType2ComboBoxEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceType2ComboBoxEdit.TabIndex = 5
        '
        'SourceId2ButtonEdit
        '
        Me.SourceId2ButtonEdit.Location = New System.Drawing.Point(129, -71)
        Me.SourceId2ButtonEdit.Name = "SourceId2ButtonEdit"
        Me.SourceId2ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SourceId2ButtonEdit.Size = New System.Drawing.Size(207, 20)
        Me.SourceId2ButtonEdit.StyleController = Me.ConfigurationLayoutControl
        Me.SourceId2ButtonEdit.TabIndex = 6
        '
        'TextEditCampoRelacionEnc
        '
        Me.TextEditCampoRelacionEnc.Location = New System.Drawing.Point(129, -161)
        Me.TextEditCampoRelacionEnc.MenuManager = Me.RibbonControl
        Me.TextEditCampoRelacionEnc.Name = "TextEditCampoRelacionEnc"
        Me.TextEditCampoRelacionEnc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TextEditCampoRelacionEnc.Size = New System.Drawing.Size(207, 20)
        Me.TextEditCampoRelacionEnc.StyleController = Me.ConfigurationLayoutControl
        Me.TextEditCampoRelacionEnc.TabIndex = 23
        '
        'TextEditCampoRelacionDet
        '
        Me.TextEditCampoRelacionDet.Location = New System.Drawing.Point(129, -47)
        Me.TextEditCampoRelacionDet.MenuManager = Me.RibbonControl
        Me.TextEditCampoRelacionDet.Name = "TextEditCampoRelacionDet"
        Me.TextEditCampoRelacionDet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TextEditCampoRelacionDet.Size = New System.Drawing.Size(207, 20)
        Me.TextEditCampoRelacionDet.StyleController = Me.ConfigurationLayoutControl
        Me.TextEditCampoRelacionDet.TabIndex = 22
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.OptionsLayoutControlGroup, Me.PrincipalLayoutControlGroup, Me.SecundarioLayoutControlGroup})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(360, 713)
        Me.LayoutControlGroup1.Text = "principal"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'OptionsLayoutControlGroup
        '
        Me.OptionsLayoutControlGroup.CustomizationFormText = "Opciones"
        Me.OptionsLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.FilterLayoutControlItem, Me.AllowNewLayoutControlItem, Me.AllowEditLayoutControlItem, Me.DisplayExcelButtonLayoutControlItem, Me.AllowMultiSelectLayoutControlItem, Me.DisplayEmailButtonLayoutControlItem, Me.EmailTemplateLayoutControlItem, Me.LayoutControlItem6, Me.DisplayPreviewButtonLayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.CicloDeFirmasLayoutControlItem, Me.LayoutControlItem7})
        Me.OptionsLayoutControlGroup.Location = New System.Drawing.Point(0, 323)
        Me.OptionsLayoutControlGroup.Name = "OptionsLayoutControlGroup"
        Me.OptionsLayoutControlGroup.Size = New System.Drawing.Size(340, 370)
        Me.OptionsLayoutControlGroup.Text = "Opciones"
        Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'FilterLayoutControlItem
        '
        Me.FilterLayoutControlItem.Control = Me.FilterButtonEdit
        Me.FilterLayoutControlItem.CustomizationFormText = "Filtro:"
        Me.FilterLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.FilterLayoutControlItem.Name = "FilterLayoutControlItem"
        Me.FilterLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.FilterLayoutControlItem.Text = "Filtro:"
        Me.FilterLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'AllowNewLayoutControlItem
        '
        Me.AllowNewLayoutControlItem.Control = Me.AllowNewCheckEdit
        Me.AllowNewLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.AllowNewLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.AllowNewLayoutControlItem.Name = "AllowNewLayoutControlItem"
        Me.AllowNewLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.AllowNewLayoutControlItem.Text = "Permitir nuevos"
        Me.AllowNewLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowNewLayoutControlItem.TextVisible = False
        '
        'AllowEditLayoutControlItem
        '
        Me.AllowEditLayoutControlItem.Control = Me.AllowEditCheckEdit
        Me.AllowEditLayoutControlItem.CustomizationFormText = "LayoutControlItem2"
        Me.AllowEditLayoutControlItem.Location = New System.Drawing.Point(0, 47)
        Me.AllowEditLayoutControlItem.Name = "AllowEditLayoutControlItem"
        Me.AllowEditLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.AllowEditLayoutControlItem.Text = "Permitir editar"
        Me.AllowEditLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowEditLayoutControlItem.TextVisible = False
        '
        'DisplayExcelButtonLayoutControlItem
        '
        Me.DisplayExcelButtonLayoutControlItem.Control = Me.DisplayExcelButtonCheckEdit
        Me.DisplayExcelButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem3"
        Me.DisplayExcelButtonLayoutControlItem.Location = New System.Drawing.Point(0, 139)
        Me.DisplayExcelButtonLayoutControlItem.Name = "DisplayExcelButtonLayoutControlItem"
        Me.DisplayExcelButtonLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.DisplayExcelButtonLayoutControlItem.Text = "Desplegar excel"
        Me.DisplayExcelButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayExcelButtonLayoutControlItem.TextVisible = False
        '
        'AllowMultiSelectLayoutControlItem
        '
        Me.AllowMultiSelectLayoutControlItem.Control = Me.AllowMultiselectionCheckEdit
        Me.AllowMultiSelectLayoutControlItem.CustomizationFormText = "LayoutControlItem4"
        Me.AllowMultiSelectLayoutControlItem.Location = New System.Drawing.Point(0, 162)
        Me.AllowMultiSelectLayoutControlItem.Name = "AllowMultiSelectLayoutControlItem"
        Me.AllowMultiSelectLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.AllowMultiSelectLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.AllowMultiSelectLayoutControlItem.TextVisible = False
        '
        'DisplayEmailButtonLayoutControlItem
        '
        Me.DisplayEmailButtonLayoutControlItem.Control = Me.DisplayEmailButtonCheckEdit
        Me.DisplayEmailButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem5"
        Me.DisplayEmailButtonLayoutControlItem.Location = New System.Drawing.Point(0, 208)
        Me.DisplayEmailButtonLayoutControlItem.Name = "DisplayEmailButtonLayoutControlItem"
        Me.DisplayEmailButtonLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.DisplayEmailButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayEmailButtonLayoutControlItem.TextVisible = False
        '
        'EmailTemplateLayoutControlItem
        '
        Me.EmailTemplateLayoutControlItem.Control = Me.EmailTemplateButtonEdit
        Me.EmailTemplateLayoutControlItem.CustomizationFormText = "Plantilla email:"
        Me.EmailTemplateLayoutControlItem.Location = New System.Drawing.Point(0, 254)
        Me.EmailTemplateLayoutControlItem.Name = "EmailTemplateLayoutControlItem"
        Me.EmailTemplateLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.EmailTemplateLayoutControlItem.Text = "Plantilla email:"
        Me.EmailTemplateLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ProcessesSimpleButton
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 302)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(316, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'DisplayPreviewButtonLayoutControlItem
        '
        Me.DisplayPreviewButtonLayoutControlItem.Control = Me.DisplayPreviewButtonCheckEdit
        Me.DisplayPreviewButtonLayoutControlItem.CustomizationFormText = "LayoutControlItem7"
        Me.DisplayPreviewButtonLayoutControlItem.Location = New System.Drawing.Point(0, 185)
        Me.DisplayPreviewButtonLayoutControlItem.Name = "DisplayPreviewButtonLayoutControlItem"
        Me.DisplayPreviewButtonLayoutControlItem.Size = New System.Drawing.Size(316, 23)
        Me.DisplayPreviewButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.DisplayPreviewButtonLayoutControlItem.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ReadOnlyCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 116)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(316, 23)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.AllowDeleteCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(316, 23)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AllowEditOnGridCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(316, 23)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'CicloDeFirmasLayoutControlItem
        '
        Me.CicloDeFirmasLayoutControlItem.Control = Me.CicloDeFirmasButtonEdit
        Me.CicloDeFirmasLayoutControlItem.CustomizationFormText = "Ciclo de Firmas:"
        Me.CicloDeFirmasLayoutControlItem.Location = New System.Drawing.Point(0, 278)
        Me.CicloDeFirmasLayoutControlItem.Name = "CicloDeFirmasLayoutControlItem"
        Me.CicloDeFirmasLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.CicloDeFirmasLayoutControlItem.Text = "Ciclo de Firmas:"
        Me.CicloDeFirmasLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'PrincipalLayoutControlGroup
        '
        Me.PrincipalLayoutControlGroup.CustomizationFormText = "Principal"
        Me.PrincipalLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TitleLayoutControlItem, Me.SourceTypeLayoutControlItem, Me.SourceIdLayoutControlItem, Me.Clave, Me.LayoutControlItem4, Me.LayoutControlIteCampoRelacionPrin})
        Me.PrincipalLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.PrincipalLayoutControlGroup.Name = "PrincipalLayoutControlGroup"
        Me.PrincipalLayoutControlGroup.Size = New System.Drawing.Size(340, 185)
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
        Me.TitleLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.TitleLayoutControlItem.Text = "Nombre:"
        Me.TitleLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'SourceTypeLayoutControlItem
        '
        Me.SourceTypeLayoutControlItem.Control = Me.SourceTypeComboBoxEdit
        Me.SourceTypeLayoutControlItem.CustomizationFormText = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.SourceTypeLayoutControlItem.Name = "SourceTypeLayoutControlItem"
        Me.SourceTypeLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.SourceTypeLayoutControlItem.Text = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'SourceIdLayoutControlItem
        '
        Me.SourceIdLayoutControlItem.Control = Me.SourceIdButtonEdit
        Me.SourceIdLayoutControlItem.CustomizationFormText = "Fuente de datos:"
        Me.SourceIdLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.SourceIdLayoutControlItem.Name = "SourceIdLayoutControlItem"
        Me.SourceIdLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.SourceIdLayoutControlItem.Text = "Fuente de datos:"
        Me.SourceIdLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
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
        Me.Clave.Size = New System.Drawing.Size(316, 24)
        Me.Clave.Text = "Clave:"
        Me.Clave.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.CheckEditDetalle
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(316, 23)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlIteCampoRelacionPrin
        '
        Me.LayoutControlIteCampoRelacionPrin.Control = Me.TextEditCampoRelacionEnc
        Me.LayoutControlIteCampoRelacionPrin.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlIteCampoRelacionPrin.Name = "LayoutControlIteCampoRelacionPrin"
        Me.LayoutControlIteCampoRelacionPrin.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlIteCampoRelacionPrin.Text = "Campo Relacion Prin."
        Me.LayoutControlIteCampoRelacionPrin.TextSize = New System.Drawing.Size(102, 13)
        '
        'SecundarioLayoutControlGroup
        '
        Me.SecundarioLayoutControlGroup.CustomizationFormText = "Principal"
        Me.SecundarioLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SourceTypeLayoutControlItem1, Me.SourceIdLayoutControlItem1, Me.LayoutControlItem5, Me.EjecutarEnDobeClickLayoutControlItem})
        Me.SecundarioLayoutControlGroup.Location = New System.Drawing.Point(0, 185)
        Me.SecundarioLayoutControlGroup.Name = "SecundarioLayoutControlGroup"
        Me.SecundarioLayoutControlGroup.Size = New System.Drawing.Size(340, 138)
        Me.SecundarioLayoutControlGroup.Text = "Secundario"
        '
        'SourceTypeLayoutControlItem1
        '
        Me.SourceTypeLayoutControlItem1.Control = Me.SourceType2ComboBoxEdit
        Me.SourceTypeLayoutControlItem1.CustomizationFormText = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.SourceTypeLayoutControlItem1.Name = "SourceTypeLayoutControlItem1"
        Me.SourceTypeLayoutControlItem1.Size = New System.Drawing.Size(316, 24)
        Me.SourceTypeLayoutControlItem1.Text = "Tipo de fuente:"
        Me.SourceTypeLayoutControlItem1.TextSize = New System.Drawing.Size(102, 13)
        '
        'SourceIdLayoutControlItem1
        '
        Me.SourceIdLayoutControlItem1.Control = Me.SourceId2ButtonEdit
        Me.SourceIdLayoutControlItem1.CustomizationFormText = "Fuente de datos:"
        Me.SourceIdLayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.SourceIdLayoutControlItem1.Name = "SourceIdLayoutControlItem1"
        Me.SourceIdLayoutControlItem1.Size = New System.Drawing.Size(316, 24)
        Me.SourceIdLayoutControlItem1.Text = "Fuente de datos:"
        Me.SourceIdLayoutControlItem1.TextSize = New System.Drawing.Size(102, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.TextEditCampoRelacionDet
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(316, 24)
        Me.LayoutControlItem5.Text = "Campo Relación Det:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(102, 13)
        '
        'EjecutarEnDobeClickLayoutControlItem
        '
        Me.EjecutarEnDobeClickLayoutControlItem.Control = Me.EjecutarAlDobleClickButtonEdit
        Me.EjecutarEnDobeClickLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.EjecutarEnDobeClickLayoutControlItem.Name = "EjecutarEnDobeClickLayoutControlItem"
        Me.EjecutarEnDobeClickLayoutControlItem.Size = New System.Drawing.Size(316, 24)
        Me.EjecutarEnDobeClickLayoutControlItem.Text = "Ejecutar al DobleClick"
        Me.EjecutarEnDobeClickLayoutControlItem.TextSize = New System.Drawing.Size(102, 13)
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Propiedades"
        Me.TabNavigationPage2.Controls.Add(Me.FieldPropertyGridControl)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(377, 391)
        '
        'FieldPropertyGridControl
        '
        Me.FieldPropertyGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldPropertyGridControl.Location = New System.Drawing.Point(0, 0)
        Me.FieldPropertyGridControl.Name = "FieldPropertyGridControl"
        Me.FieldPropertyGridControl.Padding = New System.Windows.Forms.Padding(5)
        Me.FieldPropertyGridControl.Size = New System.Drawing.Size(377, 391)
        Me.FieldPropertyGridControl.TabIndex = 0
        '
        'SubsetConfigXtraUserControl1
        '
        Me.SubsetConfigXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubsetConfigXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.SubsetConfigXtraUserControl1.Name = "SubsetConfigXtraUserControl1"
        Me.SubsetConfigXtraUserControl1.Size = New System.Drawing.Size(441, 418)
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
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guarda la configuración del subconjunto en la base de datos."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'GenerateFileCheckEdit
        '
        Me.GenerateFileCheckEdit.Location = New System.Drawing.Point(24, 274)
        Me.GenerateFileCheckEdit.MenuManager = Me.RibbonControl
        Me.GenerateFileCheckEdit.Name = "GenerateFileCheckEdit"
        Me.GenerateFileCheckEdit.Properties.Caption = "Generar Archivo de configuracion"
        Me.GenerateFileCheckEdit.Size = New System.Drawing.Size(312, 19)
        Me.GenerateFileCheckEdit.StyleController = Me.ConfigurationLayoutControl
        ToolTipTitleItem3.Text = "Solo Lectura"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica si puede abrirse la edición pero inidicando a los campos que deben estar c" & "omo solo lectura."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.GenerateFileCheckEdit.SuperTip = SuperToolTip2
        Me.GenerateFileCheckEdit.TabIndex = 25
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.GenerateFileCheckEdit
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 231)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(316, 23)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'xEBC580013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(823, 579)
        Me.Name = "xEBC580013"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainerControl.ResumeLayout(False)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage1.ResumeLayout(False)
        CType(Me.ConfigurationLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigurationLayoutControl.ResumeLayout(False)
        CType(Me.EjecutarAlDobleClickButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditDetalle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CicloDeFirmasButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.SourceType2ComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceId2ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditCampoRelacionEnc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEditCampoRelacionDet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.CicloDeFirmasLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrincipalLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceIdLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlIteCampoRelacionPrin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecundarioLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceTypeLayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SourceIdLayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EjecutarEnDobeClickLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        CType(Me.FieldPropertyGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GenerateFileCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
