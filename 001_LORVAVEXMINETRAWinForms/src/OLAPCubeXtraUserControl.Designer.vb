<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OLAPCubeXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OLAPCubeXtraUserControl))
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.SubsetToolBar = New DevExpress.XtraBars.Bar()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.FormTitleBar = New DevExpress.XtraBars.Bar()
        Me.OLAPCubeNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MinetraXtraStatusBar1 = New LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.OLAPCubePivotGridControl = New DevExpress.XtraPivotGrid.PivotGridControl()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OLAPCubePivotGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "DevExpress Style"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.SubsetToolBar, Me.FormTitleBar})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.ImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.OLAPCubeNameBarStaticItem, Me.ExportExcelBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem})
        Me.GeneralBarManager.MainMenu = Me.FormTitleBar
        Me.GeneralBarManager.MaxItemId = 10
        '
        'SubsetToolBar
        '
        Me.SubsetToolBar.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubsetToolBar.Appearance.Options.UseFont = True
        Me.SubsetToolBar.BarName = "Tools"
        Me.SubsetToolBar.DockCol = 0
        Me.SubsetToolBar.DockRow = 1
        Me.SubsetToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.SubsetToolBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportExcelBarLargeButtonItem)})
        Me.SubsetToolBar.OptionsBar.AllowQuickCustomization = False
        Me.SubsetToolBar.OptionsBar.DrawDragBorder = False
        Me.SubsetToolBar.OptionsBar.UseWholeRow = True
        Me.SubsetToolBar.Text = "Tools"
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Previo"
        Me.PrintPreviewBarLargeButtonItem.Id = 9
        Me.PrintPreviewBarLargeButtonItem.ImageIndex = 7
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        Me.PrintPreviewBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExportExcelBarLargeButtonItem
        '
        Me.ExportExcelBarLargeButtonItem.Caption = "Exportar"
        Me.ExportExcelBarLargeButtonItem.Id = 5
        Me.ExportExcelBarLargeButtonItem.ImageIndex = 4
        Me.ExportExcelBarLargeButtonItem.Name = "ExportExcelBarLargeButtonItem"
        Me.ExportExcelBarLargeButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FormTitleBar
        '
        Me.FormTitleBar.BarName = "Main menu"
        Me.FormTitleBar.DockCol = 0
        Me.FormTitleBar.DockRow = 0
        Me.FormTitleBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FormTitleBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.OLAPCubeNameBarStaticItem)})
        Me.FormTitleBar.OptionsBar.AllowQuickCustomization = False
        Me.FormTitleBar.OptionsBar.DrawDragBorder = False
        Me.FormTitleBar.OptionsBar.MultiLine = True
        Me.FormTitleBar.OptionsBar.UseWholeRow = True
        Me.FormTitleBar.Text = "Main menu"
        '
        'OLAPCubeNameBarStaticItem
        '
        Me.OLAPCubeNameBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.OLAPCubeNameBarStaticItem.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OLAPCubeNameBarStaticItem.Appearance.Options.UseFont = True
        Me.OLAPCubeNameBarStaticItem.Caption = "OLAP CUBE NAME"
        Me.OLAPCubeNameBarStaticItem.Id = 0
        Me.OLAPCubeNameBarStaticItem.Name = "OLAPCubeNameBarStaticItem"
        Me.OLAPCubeNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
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
        '
        'MinetraXtraStatusBar1
        '
        Me.MinetraXtraStatusBar1.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinetraXtraStatusBar1.Appearance.Options.UseFont = True
        Me.MinetraXtraStatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.MinetraXtraStatusBar1.FormName = "FormName"
        Me.MinetraXtraStatusBar1.Location = New System.Drawing.Point(0, 252)
        Me.MinetraXtraStatusBar1.Name = "MinetraXtraStatusBar1"
        Me.MinetraXtraStatusBar1.ProgramMessage = "ProgramMessage"
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        Me.ProgressRepositoryItemProgressBar.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.ProgressRepositoryItemProgressBar.Step = 1
        Me.MinetraXtraStatusBar1.ProgressRepositoryItemProgressBar = Me.ProgressRepositoryItemProgressBar
        Me.MinetraXtraStatusBar1.Size = New System.Drawing.Size(407, 22)
        Me.MinetraXtraStatusBar1.TabIndex = 5
        Me.MinetraXtraStatusBar1.UserName = "UserName"
        Me.MinetraXtraStatusBar1.Version = "9.0.30729.1"
        '
        'OLAPCubePivotGridControl
        '
        Me.OLAPCubePivotGridControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.OLAPCubePivotGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OLAPCubePivotGridControl.Location = New System.Drawing.Point(0, 65)
        Me.OLAPCubePivotGridControl.Name = "OLAPCubePivotGridControl"
        Me.OLAPCubePivotGridControl.OptionsBehavior.BestFitMode = DevExpress.XtraPivotGrid.PivotGridBestFitMode.FieldValue
        Me.OLAPCubePivotGridControl.Size = New System.Drawing.Size(407, 187)
        Me.OLAPCubePivotGridControl.TabIndex = 6
        '
        'OLAPCubeXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OLAPCubePivotGridControl)
        Me.Controls.Add(Me.MinetraXtraStatusBar1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "OLAPCubeXtraUserControl"
        Me.Size = New System.Drawing.Size(407, 274)
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OLAPCubePivotGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents SubsetToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents FormTitleBar As DevExpress.XtraBars.Bar
    Friend WithEvents OLAPCubeNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents MinetraXtraStatusBar1 As MinetraXtraStatusBar
    Friend WithEvents OLAPCubePivotGridControl As DevExpress.XtraPivotGrid.PivotGridControl
    Private WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

End Class
