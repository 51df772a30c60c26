Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC720012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC720012))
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.OLAPCubePivotGridControl = New DevExpress.XtraPivotGrid.PivotGridControl()
        Me.OlapCubeRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MainRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendByMailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FilterBarXtraUserControl = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.CollapseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExpandBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OLAPCubePivotGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.SendByMailBarButtonItem, Me.CollapseBarButtonItem, Me.ExpandBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.OlapCubeRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(1028, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.OLAPCubePivotGridControl)
        Me.ClientPanel.Controls.Add(Me.FilterBarXtraUserControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(1028, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Email Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Report Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Collapse Vertical.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Download 2.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Expand Vertical.png")
        '
        'OLAPCubePivotGridControl
        '
        Me.OLAPCubePivotGridControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.OLAPCubePivotGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OLAPCubePivotGridControl.Location = New System.Drawing.Point(0, 29)
        Me.OLAPCubePivotGridControl.Name = "OLAPCubePivotGridControl"
        Me.OLAPCubePivotGridControl.OptionsCustomization.AllowFilter = False
        Me.OLAPCubePivotGridControl.Size = New System.Drawing.Size(1028, 388)
        Me.OLAPCubePivotGridControl.TabIndex = 7
        '
        'OlapCubeRibbonPage
        '
        Me.OlapCubeRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MainRibbonPageGroup})
        Me.OlapCubeRibbonPage.Name = "OlapCubeRibbonPage"
        Me.OlapCubeRibbonPage.Text = "Cubo de Datos"
        '
        'MainRibbonPageGroup
        '
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.CollapseBarButtonItem)
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.ExpandBarButtonItem)
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.SendByMailBarButtonItem)
        Me.MainRibbonPageGroup.Name = "MainRibbonPageGroup"
        Me.MainRibbonPageGroup.Text = "Principal"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 8
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 5
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem1.Text = "Vista Preliminar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Muestra una vista previa a la impresion."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip1
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 9
        Me.ExportExcelBarButtonItem.LargeImageIndex = 4
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem3.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exporta la vista actual del cubo a una hora de Excel."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip2
        '
        'SendByMailBarButtonItem
        '
        Me.SendByMailBarButtonItem.Caption = "Enviar x Correo"
        Me.SendByMailBarButtonItem.Id = 10
        Me.SendByMailBarButtonItem.LargeImageIndex = 2
        Me.SendByMailBarButtonItem.Name = "SendByMailBarButtonItem"
        ToolTipTitleItem5.Text = "Enviar x Correo"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Envia por correo electrónico la vista actual del cubo de datos."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SendByMailBarButtonItem.SuperTip = SuperToolTip3
        '
        'FilterBarXtraUserControl
        '
        Me.FilterBarXtraUserControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterBarXtraUserControl.Location = New System.Drawing.Point(0, 0)
        Me.FilterBarXtraUserControl.Name = "FilterBarXtraUserControl"
        Me.FilterBarXtraUserControl.SearchCaption = "Consultar"
        Me.FilterBarXtraUserControl.Size = New System.Drawing.Size(1028, 29)
        Me.FilterBarXtraUserControl.TabIndex = 8
        '
        'SplashScreenManager1
        '
        '
        'CollapseBarButtonItem
        '
        Me.CollapseBarButtonItem.Caption = "Colapsar"
        Me.CollapseBarButtonItem.Id = 11
        Me.CollapseBarButtonItem.LargeImageIndex = 6
        Me.CollapseBarButtonItem.Name = "CollapseBarButtonItem"
        ToolTipTitleItem7.Text = "Colapsar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Con este botón se colapsan todos los niveles que muestra el cubo de datos para qu" & _
    "e vea la información sumarizada."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.CollapseBarButtonItem.SuperTip = SuperToolTip4
        '
        'ExpandBarButtonItem
        '
        Me.ExpandBarButtonItem.Caption = "Expandir"
        Me.ExpandBarButtonItem.Id = 12
        Me.ExpandBarButtonItem.LargeImageIndex = 8
        Me.ExpandBarButtonItem.Name = "ExpandBarButtonItem"
        ToolTipTitleItem9.Text = "Expandir"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Expande los renglones que se muestran en el cubo para que se vea todo el detalle." & _
    ""
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ExpandBarButtonItem.SuperTip = SuperToolTip5
        '
        'xEBC720012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1028, 579)
        Me.Name = "xEBC720012"
        Me.Text = "VISOR DE DATOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OLAPCubePivotGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OLAPCubePivotGridControl As DevExpress.XtraPivotGrid.PivotGridControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OlapCubeRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MainRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SendByMailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarXtraUserControl As FilterBarXtraUserControl
    Friend WithEvents CollapseBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExpandBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
