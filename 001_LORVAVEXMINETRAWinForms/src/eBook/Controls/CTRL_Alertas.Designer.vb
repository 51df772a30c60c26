Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_Alertas
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_Alertas))
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BackBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NextBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VisibileBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ProcesoLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TituloLabelControl = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ValorLabelControl = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TituloLabelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValorLabelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 130)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(256, 23)
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowMinimizeRibbon = False
        Me.RibbonControl1.AllowTrimPageText = False
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Images = Me.ImageCollection
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.BackBarButtonItem, Me.NextBarButtonItem, Me.VisibileBarButtonItem})
        Me.RibbonControl1.LargeImages = Me.ImageCollection
        Me.RibbonControl1.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl1.MaxItemId = 4
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.BackBarButtonItem)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.NextBarButtonItem)
        Me.RibbonControl1.PageHeaderItemLinks.Add(Me.VisibileBarButtonItem)
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2007
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowCategoryInCaption = False
        Me.RibbonControl1.ShowDisplayOptionsMenuButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.ShowOnMultiplePages
        Me.RibbonControl1.ShowToolbarCustomizeItem = False
        Me.RibbonControl1.Size = New System.Drawing.Size(256, 49)
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.Toolbar.ShowCustomizeItem = False
        Me.RibbonControl1.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "60.png")
        Me.ImageCollection.Images.SetKeyName(1, "1366943974_Gnome-Go-Next-48.png")
        Me.ImageCollection.Images.SetKeyName(2, "1366943974_Gnome-Go-Next-48 - copia.png")
        Me.ImageCollection.Images.SetKeyName(3, "1373503539_Close.png")
        '
        'BackBarButtonItem
        '
        Me.BackBarButtonItem.Caption = "Regresar"
        Me.BackBarButtonItem.Id = 1
        Me.BackBarButtonItem.ImageOptions.ImageIndex = 2
        Me.BackBarButtonItem.Name = "BackBarButtonItem"
        '
        'NextBarButtonItem
        '
        Me.NextBarButtonItem.Caption = "Siguiente"
        Me.NextBarButtonItem.Id = 2
        Me.NextBarButtonItem.ImageOptions.ImageIndex = 1
        Me.NextBarButtonItem.Name = "NextBarButtonItem"
        '
        'VisibileBarButtonItem
        '
        Me.VisibileBarButtonItem.Caption = "Minimizar"
        Me.VisibileBarButtonItem.Id = 3
        Me.VisibileBarButtonItem.ImageOptions.ImageIndex = 3
        Me.VisibileBarButtonItem.Name = "VisibileBarButtonItem"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ProcesoLinkLabel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 49)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(631, 105, 250, 350))
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(256, 81)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ProcesoLinkLabel
        '
        Me.ProcesoLinkLabel.Location = New System.Drawing.Point(12, 47)
        Me.ProcesoLinkLabel.Name = "ProcesoLinkLabel"
        Me.ProcesoLinkLabel.Size = New System.Drawing.Size(232, 20)
        Me.ProcesoLinkLabel.TabIndex = 4
        Me.ProcesoLinkLabel.TabStop = True
        Me.ProcesoLinkLabel.Text = "LinkLabel1"
        Me.ProcesoLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TituloLabelControl, Me.ValorLabelControl, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(256, 81)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TituloLabelControl
        '
        Me.TituloLabelControl.AllowHotTrack = False
        Me.TituloLabelControl.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TituloLabelControl.AppearanceItemCaption.Options.UseFont = True
        Me.TituloLabelControl.AppearanceItemCaption.Options.UseTextOptions = True
        Me.TituloLabelControl.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TituloLabelControl.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.TituloLabelControl.CustomizationFormText = "LabelTituloLabelControl"
        Me.TituloLabelControl.Location = New System.Drawing.Point(0, 0)
        Me.TituloLabelControl.Name = "TituloLabelControl"
        Me.TituloLabelControl.Size = New System.Drawing.Size(236, 18)
        Me.TituloLabelControl.Text = "LabelTituloLabelControl"
        Me.TituloLabelControl.TextSize = New System.Drawing.Size(145, 14)
        '
        'ValorLabelControl
        '
        Me.ValorLabelControl.AllowHotTrack = False
        Me.ValorLabelControl.AppearanceItemCaption.Options.UseTextOptions = True
        Me.ValorLabelControl.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ValorLabelControl.AppearanceItemCaption.TextOptions.HotkeyPrefix = DevExpress.Utils.HKeyPrefix.Show
        Me.ValorLabelControl.AppearanceItemCaption.TextOptions.Trimming = DevExpress.Utils.Trimming.Word
        Me.ValorLabelControl.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.ValorLabelControl.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ValorLabelControl.CustomizationFormText = "LabelValorLabelControl"
        Me.ValorLabelControl.Location = New System.Drawing.Point(0, 18)
        Me.ValorLabelControl.Name = "ValorLabelControl"
        Me.ValorLabelControl.Size = New System.Drawing.Size(236, 17)
        Me.ValorLabelControl.Text = "LabelValorLabelControl"
        Me.ValorLabelControl.TextSize = New System.Drawing.Size(145, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ProcesoLinkLabel
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(236, 26)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30000
        '
        'CTRL_Alertas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Name = "CTRL_Alertas"
        Me.Size = New System.Drawing.Size(256, 153)
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TituloLabelControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValorLabelControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TituloLabelControl As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ValorLabelControl As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ProcesoLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BackBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NextBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents VisibileBarButtonItem As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
