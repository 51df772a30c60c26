Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_IntegratorTable
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_IntegratorTable))
        Me.DataDetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DataGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DataGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ButtonsDockManager = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        CType(Me.DataDetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonsDockManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataDetGridView
        '
        Me.DataDetGridView.GridControl = Me.DataGridControl
        Me.DataDetGridView.Name = "DataDetGridView"
        Me.DataDetGridView.OptionsBehavior.Editable = False
        '
        'DataGridControl
        '
        Me.DataGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.DataDetGridView
        GridLevelNode1.RelationName = "Detalles"
        Me.DataGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.DataGridControl.Location = New System.Drawing.Point(0, 0)
        Me.DataGridControl.MainView = Me.DataGridView
        Me.DataGridControl.Name = "DataGridControl"
        Me.DataGridControl.Size = New System.Drawing.Size(719, 374)
        Me.DataGridControl.TabIndex = 7
        Me.DataGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DataGridView, Me.DataDetGridView})
        '
        'DataGridView
        '
        Me.DataGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.DataGridView.GridControl = Me.DataGridControl
        Me.DataGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DataGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DataGridView.OptionsBehavior.Editable = False
        Me.DataGridView.OptionsPrint.AutoWidth = False
        Me.DataGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.DataGridView.OptionsView.BestFitMaxRowCount = 100
        Me.DataGridView.OptionsView.ColumnAutoWidth = False
        Me.DataGridView.OptionsView.ShowFooter = True
        Me.DataGridView.OptionsView.ShowViewCaption = True
        Me.DataGridView.ViewCaption = "..."
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "AddCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "EditCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "DeleteCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Call.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "date_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "CallHistoryC.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_icon.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Data 1 Sitemap.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Filter.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Search.png")
        '
        'ButtonsDockManager
        '
        Me.ButtonsDockManager.DockingOptions.HidePanelsImmediately = DevExpress.XtraBars.Docking.Helpers.HidePanelsImmediatelyMode.ResetAnimations
        Me.ButtonsDockManager.DockingOptions.ShowCloseButton = False
        Me.ButtonsDockManager.DockingOptions.ShowMaximizeButton = False
        Me.ButtonsDockManager.DockModeVS2005FadeFramesCount = 0
        Me.ButtonsDockManager.DockModeVS2005FadeSpeed = 0
        Me.ButtonsDockManager.Form = Me
        Me.ButtonsDockManager.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl", "DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl", "DevExpress.XtraBars.ToolbarForm.ToolbarFormControl"})
        '
        'CTRL_IntegratorTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridControl)
        Me.Name = "CTRL_IntegratorTable"
        Me.Size = New System.Drawing.Size(719, 374)
        CType(Me.DataDetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonsDockManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents DataGridControl As DevExpress.XtraGrid.GridControl
    Public WithEvents DataGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents DataDetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ButtonsDockManager As DevExpress.XtraBars.Docking.DockManager

End Class
End Namespace
