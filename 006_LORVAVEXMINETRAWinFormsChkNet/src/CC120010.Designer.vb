<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CC120010
    Inherits MinetraGeneralXtraForm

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CC120010))
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TitleBar = New DevExpress.XtraBars.Bar
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem
        Me.ToolsBar = New DevExpress.XtraBars.Bar
        Me.SelectBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem
        Me.ReportBar = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.TitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ReportNameRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LicenseTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LicenseLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.VerifiedPictureEdit = New DevExpress.XtraEditors.PictureEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LicenseLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LicenseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.VerificationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.ConnectionLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.WelraviaDbTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.PassDbTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.EbookDbTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.UserNameTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.ServerTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.ProjectCodeTextEdit = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ConnectionLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.ProjectCodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.ServerLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.UserNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.PasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.EbookDbLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.PassDbLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.WelraviaDbLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.ProjectGridControl = New DevExpress.XtraGrid.GridControl
        Me.ProjectGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.ProjectNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ProjectsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportNameRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LicenseLayoutControl.SuspendLayout()
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerificationLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectionLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConnectionLayoutControl.SuspendLayout()
        CType(Me.WelraviaDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EbookDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectionLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EbookDbLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDbLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WelraviaDbLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ProjectGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "9.0.30729.1"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.TitleBar, Me.ToolsBar, Me.ReportBar})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.TitleBarStaticItem, Me.BarLargeButtonItem1, Me.FormTitleBarStaticItem, Me.SelectBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TitleBar
        Me.GeneralBarManager.MaxItemId = 6
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ReportNameRepositoryItemTextEdit})
        '
        'TitleBar
        '
        Me.TitleBar.BarName = "Main menu"
        Me.TitleBar.DockCol = 0
        Me.TitleBar.DockRow = 0
        Me.TitleBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TitleBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormTitleBarStaticItem)})
        Me.TitleBar.OptionsBar.AllowQuickCustomization = False
        Me.TitleBar.OptionsBar.DrawDragBorder = False
        Me.TitleBar.OptionsBar.MultiLine = True
        Me.TitleBar.OptionsBar.UseWholeRow = True
        Me.TitleBar.Text = "Main menu"
        '
        'FormTitleBarStaticItem
        '
        Me.FormTitleBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.FormTitleBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.FormTitleBarStaticItem.Caption = "SELECCION DE PROYECTO"
        Me.FormTitleBarStaticItem.Id = 2
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.FormTitleBarStaticItem.Name = "FormTitleBarStaticItem"
        Me.FormTitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Center
        Me.FormTitleBarStaticItem.Width = 32
        '
        'ToolsBar
        '
        Me.ToolsBar.BarName = "Tools"
        Me.ToolsBar.DockCol = 0
        Me.ToolsBar.DockRow = 1
        Me.ToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SelectBarLargeButtonItem)})
        Me.ToolsBar.OptionsBar.AllowQuickCustomization = False
        Me.ToolsBar.OptionsBar.DrawDragBorder = False
        Me.ToolsBar.OptionsBar.UseWholeRow = True
        Me.ToolsBar.Text = "Tools"
        '
        'SelectBarLargeButtonItem
        '
        Me.SelectBarLargeButtonItem.Caption = "Seleccionar"
        Me.SelectBarLargeButtonItem.Id = 5
        Me.SelectBarLargeButtonItem.LargeImageIndex = 2
        Me.SelectBarLargeButtonItem.Name = "SelectBarLargeButtonItem"
        '
        'ReportBar
        '
        Me.ReportBar.BarName = "Report"
        Me.ReportBar.DockCol = 0
        Me.ReportBar.DockRow = 2
        Me.ReportBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ReportBar.OptionsBar.AllowQuickCustomization = False
        Me.ReportBar.OptionsBar.DrawDragBorder = False
        Me.ReportBar.OptionsBar.UseWholeRow = True
        Me.ReportBar.Text = "Report"
        Me.ReportBar.Visible = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 118)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 544)
        Me.barDockControlBottom.Size = New System.Drawing.Size(774, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 118)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 426)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 118)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 426)
        '
        'TitleBarStaticItem
        '
        Me.TitleBarStaticItem.Caption = "CONFIGURACION AVANZADA DE REPORTES"
        Me.TitleBarStaticItem.Id = 0
        Me.TitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.TitleBarStaticItem.LargeImageIndex = 0
        Me.TitleBarStaticItem.Name = "TitleBarStaticItem"
        Me.TitleBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.Caption
        Me.TitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = "Prueba"
        Me.BarLargeButtonItem1.Id = 1
        Me.BarLargeButtonItem1.LargeImageIndex = 0
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Symbol Check 2.png")
        '
        'ReportNameRepositoryItemTextEdit
        '
        Me.ReportNameRepositoryItemTextEdit.AutoHeight = False
        Me.ReportNameRepositoryItemTextEdit.MaxLength = 50
        Me.ReportNameRepositoryItemTextEdit.Name = "ReportNameRepositoryItemTextEdit"
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LicenseTextEdit
        '
        Me.LicenseTextEdit.Location = New System.Drawing.Point(203, 59)
        Me.LicenseTextEdit.MenuManager = Me.GeneralBarManager
        Me.LicenseTextEdit.Name = "LicenseTextEdit"
        Me.LicenseTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LicenseTextEdit.Properties.Mask.EditMask = "[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}"
        Me.LicenseTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.LicenseTextEdit.Properties.MaxLength = 19
        Me.LicenseTextEdit.Size = New System.Drawing.Size(288, 20)
        Me.LicenseTextEdit.StyleController = Me.LicenseLayoutControl
        Me.LicenseTextEdit.TabIndex = 6
        '
        'LicenseLayoutControl
        '
        Me.LicenseLayoutControl.Controls.Add(Me.VerifiedPictureEdit)
        Me.LicenseLayoutControl.Controls.Add(Me.LicenseTextEdit)
        Me.LicenseLayoutControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.LicenseLayoutControl.Location = New System.Drawing.Point(0, 118)
        Me.LicenseLayoutControl.Name = "LicenseLayoutControl"
        Me.LicenseLayoutControl.Root = Me.LayoutControlGroup2
        Me.LicenseLayoutControl.Size = New System.Drawing.Size(774, 104)
        Me.LicenseLayoutControl.TabIndex = 11
        Me.LicenseLayoutControl.Text = "LayoutControl1"
        '
        'VerifiedPictureEdit
        '
        Me.VerifiedPictureEdit.Location = New System.Drawing.Point(495, 43)
        Me.VerifiedPictureEdit.MenuManager = Me.GeneralBarManager
        Me.VerifiedPictureEdit.Name = "VerifiedPictureEdit"
        Me.VerifiedPictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.VerifiedPictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.VerifiedPictureEdit.Size = New System.Drawing.Size(31, 37)
        Me.VerifiedPictureEdit.StyleController = Me.LicenseLayoutControl
        Me.VerifiedPictureEdit.TabIndex = 7
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LicenseLayoutControlGroup})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(774, 104)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LicenseLayoutControlGroup
        '
        Me.LicenseLayoutControlGroup.CustomizationFormText = "Licenciamiento"
        Me.LicenseLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LicenseLayoutControlItem, Me.EmptySpaceItem4, Me.VerificationLayoutControlItem})
        Me.LicenseLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.LicenseLayoutControlGroup.Name = "LicenseLayoutControlGroup"
        Me.LicenseLayoutControlGroup.Size = New System.Drawing.Size(754, 84)
        Me.LicenseLayoutControlGroup.Text = "Licenciamiento"
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(179, 41)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LicenseLayoutControlItem
        '
        Me.LicenseLayoutControlItem.Control = Me.LicenseTextEdit
        Me.LicenseLayoutControlItem.CustomizationFormText = "Licencia:"
        Me.LicenseLayoutControlItem.Location = New System.Drawing.Point(179, 0)
        Me.LicenseLayoutControlItem.Name = "LicenseLayoutControlItem"
        Me.LicenseLayoutControlItem.Size = New System.Drawing.Size(292, 41)
        Me.LicenseLayoutControlItem.Text = "Licencia:"
        Me.LicenseLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.LicenseLayoutControlItem.TextSize = New System.Drawing.Size(41, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(506, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(224, 41)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'VerificationLayoutControlItem
        '
        Me.VerificationLayoutControlItem.Control = Me.VerifiedPictureEdit
        Me.VerificationLayoutControlItem.CustomizationFormText = "VerificationLayoutControlItem"
        Me.VerificationLayoutControlItem.Location = New System.Drawing.Point(471, 0)
        Me.VerificationLayoutControlItem.Name = "VerificationLayoutControlItem"
        Me.VerificationLayoutControlItem.Size = New System.Drawing.Size(35, 41)
        Me.VerificationLayoutControlItem.Text = "VerificationLayoutControlItem"
        Me.VerificationLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.VerificationLayoutControlItem.TextToControlDistance = 0
        Me.VerificationLayoutControlItem.TextVisible = False
        Me.VerificationLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ConnectionLayoutControl
        '
        Me.ConnectionLayoutControl.Controls.Add(Me.WelraviaDbTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.PassDbTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.EbookDbTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.PasswordTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.UserNameTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.ServerTextEdit)
        Me.ConnectionLayoutControl.Controls.Add(Me.ProjectCodeTextEdit)
        Me.ConnectionLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConnectionLayoutControl.Location = New System.Drawing.Point(0, 357)
        Me.ConnectionLayoutControl.Name = "ConnectionLayoutControl"
        Me.ConnectionLayoutControl.Root = Me.LayoutControlGroup1
        Me.ConnectionLayoutControl.Size = New System.Drawing.Size(774, 160)
        Me.ConnectionLayoutControl.TabIndex = 10
        Me.ConnectionLayoutControl.Text = "LayoutControl1"
        '
        'WelraviaDbTextEdit
        '
        Me.WelraviaDbTextEdit.Location = New System.Drawing.Point(603, 139)
        Me.WelraviaDbTextEdit.MenuManager = Me.GeneralBarManager
        Me.WelraviaDbTextEdit.Name = "WelraviaDbTextEdit"
        Me.WelraviaDbTextEdit.Properties.ReadOnly = True
        Me.WelraviaDbTextEdit.Size = New System.Drawing.Size(94, 20)
        Me.WelraviaDbTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.WelraviaDbTextEdit.TabIndex = 10
        '
        'PassDbTextEdit
        '
        Me.PassDbTextEdit.Location = New System.Drawing.Point(383, 139)
        Me.PassDbTextEdit.MenuManager = Me.GeneralBarManager
        Me.PassDbTextEdit.Name = "PassDbTextEdit"
        Me.PassDbTextEdit.Properties.ReadOnly = True
        Me.PassDbTextEdit.Size = New System.Drawing.Size(91, 20)
        Me.PassDbTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.PassDbTextEdit.TabIndex = 9
        '
        'EbookDbTextEdit
        '
        Me.EbookDbTextEdit.Location = New System.Drawing.Point(172, 139)
        Me.EbookDbTextEdit.MenuManager = Me.GeneralBarManager
        Me.EbookDbTextEdit.Name = "EbookDbTextEdit"
        Me.EbookDbTextEdit.Properties.ReadOnly = True
        Me.EbookDbTextEdit.Size = New System.Drawing.Size(82, 20)
        Me.EbookDbTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.EbookDbTextEdit.TabIndex = 8
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Location = New System.Drawing.Point(172, 115)
        Me.PasswordTextEdit.MenuManager = Me.GeneralBarManager
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Properties.ReadOnly = True
        Me.PasswordTextEdit.Size = New System.Drawing.Size(525, 20)
        Me.PasswordTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.PasswordTextEdit.TabIndex = 7
        '
        'UserNameTextEdit
        '
        Me.UserNameTextEdit.Location = New System.Drawing.Point(172, 91)
        Me.UserNameTextEdit.MenuManager = Me.GeneralBarManager
        Me.UserNameTextEdit.Name = "UserNameTextEdit"
        Me.UserNameTextEdit.Properties.ReadOnly = True
        Me.UserNameTextEdit.Size = New System.Drawing.Size(525, 20)
        Me.UserNameTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.UserNameTextEdit.TabIndex = 6
        '
        'ServerTextEdit
        '
        Me.ServerTextEdit.Location = New System.Drawing.Point(172, 67)
        Me.ServerTextEdit.MenuManager = Me.GeneralBarManager
        Me.ServerTextEdit.Name = "ServerTextEdit"
        Me.ServerTextEdit.Properties.ReadOnly = True
        Me.ServerTextEdit.Size = New System.Drawing.Size(525, 20)
        Me.ServerTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.ServerTextEdit.TabIndex = 5
        '
        'ProjectCodeTextEdit
        '
        Me.ProjectCodeTextEdit.Location = New System.Drawing.Point(172, 43)
        Me.ProjectCodeTextEdit.MenuManager = Me.GeneralBarManager
        Me.ProjectCodeTextEdit.Name = "ProjectCodeTextEdit"
        Me.ProjectCodeTextEdit.Properties.ReadOnly = True
        Me.ProjectCodeTextEdit.Size = New System.Drawing.Size(525, 20)
        Me.ProjectCodeTextEdit.StyleController = Me.ConnectionLayoutControl
        Me.ProjectCodeTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ConnectionLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(758, 183)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ConnectionLayoutControlGroup
        '
        Me.ConnectionLayoutControlGroup.CustomizationFormText = "Datos de Conexion"
        Me.ConnectionLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.ProjectCodeLayoutControlItem, Me.ServerLayoutControlItem, Me.UserNameLayoutControlItem, Me.PasswordLayoutControlItem, Me.EbookDbLayoutControlItem, Me.EmptySpaceItem2, Me.PassDbLayoutControlItem, Me.WelraviaDbLayoutControlItem})
        Me.ConnectionLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ConnectionLayoutControlGroup.Name = "ConnectionLayoutControlGroup"
        Me.ConnectionLayoutControlGroup.Size = New System.Drawing.Size(738, 163)
        Me.ConnectionLayoutControlGroup.Text = "Datos de Conexion"
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(23, 120)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'ProjectCodeLayoutControlItem
        '
        Me.ProjectCodeLayoutControlItem.Control = Me.ProjectCodeTextEdit
        Me.ProjectCodeLayoutControlItem.CustomizationFormText = "Clave:"
        Me.ProjectCodeLayoutControlItem.Location = New System.Drawing.Point(23, 0)
        Me.ProjectCodeLayoutControlItem.Name = "ProjectCodeLayoutControlItem"
        Me.ProjectCodeLayoutControlItem.Size = New System.Drawing.Size(654, 24)
        Me.ProjectCodeLayoutControlItem.Text = "Clave:"
        Me.ProjectCodeLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'ServerLayoutControlItem
        '
        Me.ServerLayoutControlItem.Control = Me.ServerTextEdit
        Me.ServerLayoutControlItem.CustomizationFormText = "Servidor:"
        Me.ServerLayoutControlItem.Location = New System.Drawing.Point(23, 24)
        Me.ServerLayoutControlItem.Name = "ServerLayoutControlItem"
        Me.ServerLayoutControlItem.Size = New System.Drawing.Size(654, 24)
        Me.ServerLayoutControlItem.Text = "Servidor:"
        Me.ServerLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'UserNameLayoutControlItem
        '
        Me.UserNameLayoutControlItem.Control = Me.UserNameTextEdit
        Me.UserNameLayoutControlItem.CustomizationFormText = "Usuario:"
        Me.UserNameLayoutControlItem.Location = New System.Drawing.Point(23, 48)
        Me.UserNameLayoutControlItem.Name = "UserNameLayoutControlItem"
        Me.UserNameLayoutControlItem.Size = New System.Drawing.Size(654, 24)
        Me.UserNameLayoutControlItem.Text = "Usuario:"
        Me.UserNameLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'PasswordLayoutControlItem
        '
        Me.PasswordLayoutControlItem.Control = Me.PasswordTextEdit
        Me.PasswordLayoutControlItem.CustomizationFormText = "Contraseña:"
        Me.PasswordLayoutControlItem.Location = New System.Drawing.Point(23, 72)
        Me.PasswordLayoutControlItem.Name = "PasswordLayoutControlItem"
        Me.PasswordLayoutControlItem.Size = New System.Drawing.Size(654, 24)
        Me.PasswordLayoutControlItem.Text = "Contraseña:"
        Me.PasswordLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'EbookDbLayoutControlItem
        '
        Me.EbookDbLayoutControlItem.Control = Me.EbookDbTextEdit
        Me.EbookDbLayoutControlItem.CustomizationFormText = "Base de Datos Ebook:"
        Me.EbookDbLayoutControlItem.Location = New System.Drawing.Point(23, 96)
        Me.EbookDbLayoutControlItem.Name = "EbookDbLayoutControlItem"
        Me.EbookDbLayoutControlItem.Size = New System.Drawing.Size(211, 24)
        Me.EbookDbLayoutControlItem.Text = "Base de Datos Ebook:"
        Me.EbookDbLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(677, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(37, 120)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'PassDbLayoutControlItem
        '
        Me.PassDbLayoutControlItem.Control = Me.PassDbTextEdit
        Me.PassDbLayoutControlItem.CustomizationFormText = "Base de Datos Password:"
        Me.PassDbLayoutControlItem.Location = New System.Drawing.Point(234, 96)
        Me.PassDbLayoutControlItem.Name = "PassDbLayoutControlItem"
        Me.PassDbLayoutControlItem.Size = New System.Drawing.Size(220, 24)
        Me.PassDbLayoutControlItem.Text = "Base de Datos Password:"
        Me.PassDbLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'WelraviaDbLayoutControlItem
        '
        Me.WelraviaDbLayoutControlItem.Control = Me.WelraviaDbTextEdit
        Me.WelraviaDbLayoutControlItem.CustomizationFormText = "Base de Datos Welravia:"
        Me.WelraviaDbLayoutControlItem.Location = New System.Drawing.Point(454, 96)
        Me.WelraviaDbLayoutControlItem.Name = "WelraviaDbLayoutControlItem"
        Me.WelraviaDbLayoutControlItem.Size = New System.Drawing.Size(223, 24)
        Me.WelraviaDbLayoutControlItem.Text = "Base de Datos Welravia:"
        Me.WelraviaDbLayoutControlItem.TextSize = New System.Drawing.Size(122, 13)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ProjectGridControl)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 222)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup3
        Me.LayoutControl1.Size = New System.Drawing.Size(774, 135)
        Me.LayoutControl1.TabIndex = 12
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ProjectGridControl
        '
        Me.ProjectGridControl.Location = New System.Drawing.Point(89, 43)
        Me.ProjectGridControl.MainView = Me.ProjectGridView
        Me.ProjectGridControl.MenuManager = Me.GeneralBarManager
        Me.ProjectGridControl.Name = "ProjectGridControl"
        Me.ProjectGridControl.Size = New System.Drawing.Size(589, 68)
        Me.ProjectGridControl.TabIndex = 4
        Me.ProjectGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectGridView})
        '
        'ProjectGridView
        '
        Me.ProjectGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ProjectNameGridColumn})
        Me.ProjectGridView.GridControl = Me.ProjectGridControl
        Me.ProjectGridView.Name = "ProjectGridView"
        Me.ProjectGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectGridView.OptionsBehavior.Editable = False
        Me.ProjectGridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.ProjectGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ProjectGridView.OptionsView.ShowGroupPanel = False
        '
        'ProjectNameGridColumn
        '
        Me.ProjectNameGridColumn.Caption = "Nombre del Proyecto"
        Me.ProjectNameGridColumn.FieldName = "ConfigurationName"
        Me.ProjectNameGridColumn.Name = "ProjectNameGridColumn"
        Me.ProjectNameGridColumn.OptionsColumn.AllowEdit = False
        Me.ProjectNameGridColumn.OptionsColumn.AllowFocus = False
        Me.ProjectNameGridColumn.OptionsColumn.ReadOnly = True
        Me.ProjectNameGridColumn.ToolTip = "Nombre del proyecto"
        Me.ProjectNameGridColumn.Visible = True
        Me.ProjectNameGridColumn.VisibleIndex = 0
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProjectsLayoutControlGroup})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(774, 135)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'ProjectsLayoutControlGroup
        '
        Me.ProjectsLayoutControlGroup.CustomizationFormText = "Proyectos Disponibles"
        Me.ProjectsLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem5, Me.LayoutControlItem1, Me.EmptySpaceItem6})
        Me.ProjectsLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ProjectsLayoutControlGroup.Name = "ProjectsLayoutControlGroup"
        Me.ProjectsLayoutControlGroup.Size = New System.Drawing.Size(754, 115)
        Me.ProjectsLayoutControlGroup.Text = "Proyectos Disponibles"
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(65, 72)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ProjectGridControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(65, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(593, 72)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(658, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(72, 72)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'CC120010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.ConnectionLayoutControl)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.LicenseLayoutControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "CC120010"
        Me.Text = "CHK_NET"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.LicenseLayoutControl, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.LayoutControl1, 0)
        Me.Controls.SetChildIndex(Me.ConnectionLayoutControl, 0)
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportNameRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LicenseLayoutControl.ResumeLayout(False)
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerificationLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectionLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConnectionLayoutControl.ResumeLayout(False)
        CType(Me.WelraviaDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EbookDbTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectionLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EbookDbLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDbLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WelraviaDbLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ProjectGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents TitleBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ToolsBar As DevExpress.XtraBars.Bar
    Friend WithEvents ReportBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents TitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ReportNameRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LicenseTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConnectionLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProjectCodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ServerTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ServerLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WelraviaDbTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PassDbTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EbookDbTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EbookDbLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PassDbLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WelraviaDbLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LicenseLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LicenseLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LicenseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ProjectGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProjectGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ConnectionLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents VerifiedPictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents VerificationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SelectBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem

End Class
