Imports LORVAVEX.EVRERA.Win32.UI
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessEntities
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Forms
Imports LORVAVEX.MINETRA.WinForms.AppCode.ReportsClasses

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC750010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC750010))
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PrincipalRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ProcessGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ProcessGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.ExportBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PrincipalRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(776, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ProcessGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(776, 430)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'PrincipalRibbonPage
        '
        Me.PrincipalRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.PrincipalRibbonPage.Name = "PrincipalRibbonPage"
        Me.PrincipalRibbonPage.Text = "Principal"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 7
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar Proceso"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agrega un nuevo proceso para utilizarlo en alguna opción de captura de minetra."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 8
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 15
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Edición de Proceso"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Edita la configuración del proceso seleccionado."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 9
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar Proceso"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Elimina el proceso seleccionado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 10
        Me.PreviewBarButtonItem.ImageOptions.LargeImageIndex = 18
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        ToolTipTitleItem7.Text = "Vista Previa"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Enviar los datos de la configuración de procesos a una vista preeliminar"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.PreviewBarButtonItem.SuperTip = SuperToolTip4
        '
        'ExportBarButtonItem
        '
        Me.ExportBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportBarButtonItem.Id = 11
        Me.ExportBarButtonItem.ImageOptions.LargeImageIndex = 17
        Me.ExportBarButtonItem.Name = "ExportBarButtonItem"
        ToolTipTitleItem9.Text = "Exportar a Excel"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Exportar  la vista actual a un archivo de excel."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ExportBarButtonItem.SuperTip = SuperToolTip5
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 19
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Data 0 Sitemap.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search-Engines.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Document 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Document 2 Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Security Security.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "add_24.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Data 1 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Data 1 Configuration.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Data 1 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Search.png")
        '
        'ProcessGridControl
        '
        Me.ProcessGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ProcessGridControl.MainView = Me.ProcessGridView
        Me.ProcessGridControl.MenuManager = Me.RibbonControl
        Me.ProcessGridControl.Name = "ProcessGridControl"
        Me.ProcessGridControl.Size = New System.Drawing.Size(776, 430)
        Me.ProcessGridControl.TabIndex = 0
        Me.ProcessGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProcessGridView})
        '
        'ProcessGridView
        '
        Me.ProcessGridView.GridControl = Me.ProcessGridControl
        Me.ProcessGridView.Name = "ProcessGridView"
        Me.ProcessGridView.OptionsBehavior.Editable = False
        '
        'xEBC750010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(776, 591)
        Me.Name = "xEBC750010"
        Me.Text = "CONFIGURACION DE PROCESOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents PrincipalRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ProcessGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProcessGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
