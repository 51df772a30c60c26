<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraXtraStatusBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl1 invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MinetraXtraStatusBar))
        Me.StatusBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.StatusSmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.StatusBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBarManager
        '
        Me.StatusBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.StatusBarManager.DockControls.Add(Me.barDockControlTop)
        Me.StatusBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.StatusBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.StatusBarManager.DockControls.Add(Me.barDockControlRight)
        Me.StatusBarManager.Form = Me
        Me.StatusBarManager.Images = Me.StatusSmallImageCollection
        Me.StatusBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem})
        Me.StatusBarManager.MaxItemId = 5
        Me.StatusBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar})
        Me.StatusBarManager.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormNameBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.VersionBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.UserNameBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgramMessageBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgressBarEditItem)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'FormNameBarStaticItem
        '
        Me.FormNameBarStaticItem.Caption = "FormName"
        Me.FormNameBarStaticItem.Id = 0
        Me.FormNameBarStaticItem.ImageIndex = 3
        Me.FormNameBarStaticItem.Name = "FormNameBarStaticItem"
        Me.FormNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Nombre de la forma."
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica el nombre de la ventana que actualmente usted esta viendo."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.FormNameBarStaticItem.SuperTip = SuperToolTip1
        Me.FormNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "Version"
        Me.VersionBarStaticItem.Id = 1
        Me.VersionBarStaticItem.ImageIndex = 1
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        Me.VersionBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem3.Text = "Version del programa"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica el numero de version del programa que actualmente esta ejecutando."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.VersionBarStaticItem.SuperTip = SuperToolTip2
        Me.VersionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'UserNameBarStaticItem
        '
        Me.UserNameBarStaticItem.Caption = "UserName"
        Me.UserNameBarStaticItem.Id = 2
        Me.UserNameBarStaticItem.ImageIndex = 2
        Me.UserNameBarStaticItem.Name = "UserNameBarStaticItem"
        Me.UserNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Text = "Nombre del usuario."
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica el nombre del usuario que actualmente esta usando el sistema."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.UserNameBarStaticItem.SuperTip = SuperToolTip3
        Me.UserNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ProgramMessageBarStaticItem.Caption = "ProgramMessage"
        Me.ProgramMessageBarStaticItem.Id = 3
        Me.ProgramMessageBarStaticItem.ImageIndex = 0
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        Me.ProgramMessageBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem7.Text = "Mensaje del programa."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mensaje que envia el programa al usuario. En esta barra usted puede ver informac" &
    "ion sobre los procesos que el programa esta realizando."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ProgramMessageBarStaticItem.SuperTip = SuperToolTip4
        Me.ProgramMessageBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        Me.ProgramMessageBarStaticItem.Width = 32
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ProgressBarEditItem.Caption = "Progress"
        Me.ProgressBarEditItem.Edit = Me.ProgressRepositoryItemProgressBar
        Me.ProgressBarEditItem.Id = 4
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ProgressBarEditItem.Width = 75
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        Me.ProgressRepositoryItemProgressBar.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Solid
        Me.ProgressRepositoryItemProgressBar.Step = 1
        '
        'StatusSmallImageCollection
        '
        Me.StatusSmallImageCollection.ImageStream = CType(resources.GetObject("StatusSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.StatusSmallImageCollection.Images.SetKeyName(0, "Information.png")
        Me.StatusSmallImageCollection.Images.SetKeyName(1, "Symbol New.png")
        Me.StatusSmallImageCollection.Images.SetKeyName(2, "User 4.png")
        Me.StatusSmallImageCollection.Images.SetKeyName(3, "Window.png")
        '
        'MinetraXtraStatusBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "MinetraXtraStatusBar"
        Me.Size = New System.Drawing.Size(714, 27)
        CType(Me.StatusBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StatusBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents StatusSmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
End Class
