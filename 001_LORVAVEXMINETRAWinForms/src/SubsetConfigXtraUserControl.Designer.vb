<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubsetConfigXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubsetConfigXtraUserControl))
        Me.DetSubSetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SubsetGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SubsetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.SubsetToolBar = New DevExpress.XtraBars.Bar()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AddBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.EditBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.DeleteBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.SendEmailBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExecuteProcessBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.FormTitleBar = New DevExpress.XtraBars.Bar()
        Me.SubsetNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarToolbarsListItem1 = New DevExpress.XtraBars.BarToolbarsListItem()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.MinetraXtraStatusBar1 = New MinetraXtraStatusBar()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.DetSubSetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DetSubSetGridView
        '
        Me.DetSubSetGridView.GridControl = Me.SubsetGridControl
        Me.DetSubSetGridView.Name = "DetSubSetGridView"
        '
        'SubsetGridControl
        '
        Me.SubsetGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.DetSubSetGridView
        GridLevelNode1.RelationName = "Detalles"
        Me.SubsetGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.SubsetGridControl.Location = New System.Drawing.Point(0, 98)
        Me.SubsetGridControl.MainView = Me.SubsetGridView
        Me.SubsetGridControl.MenuManager = Me.GeneralBarManager
        Me.SubsetGridControl.Name = "SubsetGridControl"
        Me.SubsetGridControl.Size = New System.Drawing.Size(581, 319)
        Me.SubsetGridControl.TabIndex = 5
        Me.SubsetGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SubsetGridView, Me.DetSubSetGridView})
        '
        'SubsetGridView
        '
        Me.SubsetGridView.GridControl = Me.SubsetGridControl
        Me.SubsetGridView.GroupPanelText = "Arrastra una columna aqui para agrupar en base a esa columna"
        Me.SubsetGridView.Name = "SubsetGridView"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.SubsetToolBar, Me.FormTitleBar, Me.FilterBar})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.ImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SubsetNameBarStaticItem, Me.EditBarLargeButtonItem, Me.AddBarLargeButtonItem, Me.SendEmailBarLargeButtonItem, Me.ExportExcelBarLargeButtonItem, Me.ExecuteProcessBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem, Me.DeleteBarLargeButtonItem, Me.SaveBarButtonItem, Me.BarToolbarsListItem1, Me.BarButtonItem1})
        Me.GeneralBarManager.MainMenu = Me.FormTitleBar
        Me.GeneralBarManager.MaxItemId = 14
        '
        'SubsetToolBar
        '
        Me.SubsetToolBar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubsetToolBar.BarAppearance.Normal.Options.UseFont = True
        Me.SubsetToolBar.BarName = "Tools"
        Me.SubsetToolBar.DockCol = 0
        Me.SubsetToolBar.DockRow = 1
        Me.SubsetToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.SubsetToolBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SaveBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AddBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EditBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SendEmailBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportExcelBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExecuteProcessBarLargeButtonItem, True)})
        Me.SubsetToolBar.OptionsBar.AllowQuickCustomization = False
        Me.SubsetToolBar.OptionsBar.DrawDragBorder = False
        Me.SubsetToolBar.OptionsBar.UseWholeRow = True
        Me.SubsetToolBar.Text = "Tools"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 11
        Me.SaveBarButtonItem.ImageOptions.ImageIndex = 8
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        Me.SaveBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AddBarLargeButtonItem
        '
        Me.AddBarLargeButtonItem.Caption = "Agregar"
        Me.AddBarLargeButtonItem.Id = 3
        Me.AddBarLargeButtonItem.ImageOptions.ImageIndex = 0
        Me.AddBarLargeButtonItem.Name = "AddBarLargeButtonItem"
        Me.AddBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.AddBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'EditBarLargeButtonItem
        '
        Me.EditBarLargeButtonItem.Caption = "Editar"
        Me.EditBarLargeButtonItem.Id = 2
        Me.EditBarLargeButtonItem.ImageOptions.ImageIndex = 2
        Me.EditBarLargeButtonItem.Name = "EditBarLargeButtonItem"
        Me.EditBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.EditBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DeleteBarLargeButtonItem
        '
        Me.DeleteBarLargeButtonItem.Caption = "Eliminar"
        Me.DeleteBarLargeButtonItem.Id = 10
        Me.DeleteBarLargeButtonItem.ImageOptions.ImageIndex = 1
        Me.DeleteBarLargeButtonItem.Name = "DeleteBarLargeButtonItem"
        Me.DeleteBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.DeleteBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SendEmailBarLargeButtonItem
        '
        Me.SendEmailBarLargeButtonItem.Caption = "Enviar"
        Me.SendEmailBarLargeButtonItem.Id = 4
        Me.SendEmailBarLargeButtonItem.ImageOptions.ImageIndex = 3
        Me.SendEmailBarLargeButtonItem.Name = "SendEmailBarLargeButtonItem"
        Me.SendEmailBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.SendEmailBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Previo"
        Me.PrintPreviewBarLargeButtonItem.Id = 9
        Me.PrintPreviewBarLargeButtonItem.ImageOptions.ImageIndex = 7
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        Me.PrintPreviewBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExportExcelBarLargeButtonItem
        '
        Me.ExportExcelBarLargeButtonItem.Caption = "Exportar"
        Me.ExportExcelBarLargeButtonItem.Id = 5
        Me.ExportExcelBarLargeButtonItem.ImageOptions.ImageIndex = 4
        Me.ExportExcelBarLargeButtonItem.Name = "ExportExcelBarLargeButtonItem"
        Me.ExportExcelBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExecuteProcessBarLargeButtonItem
        '
        Me.ExecuteProcessBarLargeButtonItem.Caption = "Proceso"
        Me.ExecuteProcessBarLargeButtonItem.Id = 6
        Me.ExecuteProcessBarLargeButtonItem.ImageOptions.ImageIndex = 5
        Me.ExecuteProcessBarLargeButtonItem.Name = "ExecuteProcessBarLargeButtonItem"
        '
        'FormTitleBar
        '
        Me.FormTitleBar.BarName = "Main menu"
        Me.FormTitleBar.DockCol = 0
        Me.FormTitleBar.DockRow = 0
        Me.FormTitleBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FormTitleBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SubsetNameBarStaticItem)})
        Me.FormTitleBar.OptionsBar.AllowQuickCustomization = False
        Me.FormTitleBar.OptionsBar.DrawDragBorder = False
        Me.FormTitleBar.OptionsBar.MultiLine = True
        Me.FormTitleBar.OptionsBar.UseWholeRow = True
        Me.FormTitleBar.Text = "Main menu"
        '
        'SubsetNameBarStaticItem
        '
        Me.SubsetNameBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.SubsetNameBarStaticItem.Caption = "SUBSET NAME"
        Me.SubsetNameBarStaticItem.Id = 0
        Me.SubsetNameBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubsetNameBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.SubsetNameBarStaticItem.Name = "SubsetNameBarStaticItem"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.GeneralBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(581, 98)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 439)
        Me.barDockControlBottom.Manager = Me.GeneralBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(581, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 98)
        Me.barDockControlLeft.Manager = Me.GeneralBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 341)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(581, 98)
        Me.barDockControlRight.Manager = Me.GeneralBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 341)
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "add_24.png")
        Me.ImageCollection.Images.SetKeyName(1, "delete_32_hot.png")
        Me.ImageCollection.Images.SetKeyName(2, "draw_24.png")
        Me.ImageCollection.Images.SetKeyName(3, "Email Edit 2.png")
        Me.ImageCollection.Images.SetKeyName(4, "excelicon.png")
        Me.ImageCollection.Images.SetKeyName(5, "confg_32.png")
        Me.ImageCollection.Images.SetKeyName(6, "exit_32_hot.png")
        Me.ImageCollection.Images.SetKeyName(7, "Printer Search.png")
        Me.ImageCollection.Images.SetKeyName(8, "Save 2.png")
        '
        'BarToolbarsListItem1
        '
        Me.BarToolbarsListItem1.Caption = "BarToolbarsListItem1"
        Me.BarToolbarsListItem1.Id = 12
        Me.BarToolbarsListItem1.Name = "BarToolbarsListItem1"
        '
        'MinetraXtraStatusBar1
        '
        Me.MinetraXtraStatusBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinetraXtraStatusBar1.Appearance.Options.UseFont = True
        Me.MinetraXtraStatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MinetraXtraStatusBar1.FormName = "FormName"
        Me.MinetraXtraStatusBar1.Location = New System.Drawing.Point(0, 417)
        Me.MinetraXtraStatusBar1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MinetraXtraStatusBar1.Name = "MinetraXtraStatusBar1"
        Me.MinetraXtraStatusBar1.ProgramMessage = "ProgramMessage"
        Me.MinetraXtraStatusBar1.ProgressRepositoryItemProgressBar = Me.ProgressRepositoryItemProgressBar
        Me.MinetraXtraStatusBar1.Size = New System.Drawing.Size(581, 22)
        Me.MinetraXtraStatusBar1.TabIndex = 4
        Me.MinetraXtraStatusBar1.UserName = "UserName"
        Me.MinetraXtraStatusBar1.Version = "14.0.25420.1"
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        Me.ProgressRepositoryItemProgressBar.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.ProgressRepositoryItemProgressBar.Step = 1
        '
        'Bar1
        '
        Me.Bar1.BarName = "Barra de filtros"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 5"
        '
        'FilterBar
        '
        Me.FilterBar.BarName = "Personalizada 4"
        Me.FilterBar.DockCol = 0
        Me.FilterBar.DockRow = 2
        Me.FilterBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FilterBar.FloatLocation = New System.Drawing.Point(53, 210)
        Me.FilterBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1)})
        Me.FilterBar.OptionsBar.AllowQuickCustomization = False
        Me.FilterBar.OptionsBar.MultiLine = True
        Me.FilterBar.OptionsBar.UseWholeRow = True
        Me.FilterBar.Text = "Personalizada 4"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Buscar"
        Me.BarButtonItem1.Id = 13
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'SubsetConfigXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SubsetGridControl)
        Me.Controls.Add(Me.MinetraXtraStatusBar1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "SubsetConfigXtraUserControl"
        Me.Size = New System.Drawing.Size(581, 439)
        CType(Me.DetSubSetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents SubsetToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBar As DevExpress.XtraBars.Bar
    Friend WithEvents SubsetNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents MinetraXtraStatusBar1 As MinetraXtraStatusBar
    Friend WithEvents SubsetGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SubsetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents EditBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents SendEmailBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExecuteProcessBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents DeleteBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Private WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DetSubSetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarToolbarsListItem1 As DevExpress.XtraBars.BarToolbarsListItem
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
End Class
