Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC440013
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
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC440013))
        Me.SelectionPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection()
        Me.SelectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FiltersGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FiltersGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteFilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectionPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectionPanelControl.SuspendLayout()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltersGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltersGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddFilterBarButtonItem, Me.EditFilterBarButtonItem, Me.DeleteFilterBarButtonItem, Me.Export2ExcelBarButtonItem, Me.PreviewBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.FiltersGridControl)
        Me.ClientPanel.Controls.Add(Me.SelectionPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SelectionPanelControl
        '
        Me.SelectionPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.SelectionPanelControl.Controls.Add(Me.SelectSimpleButton)
        Me.SelectionPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SelectionPanelControl.Location = New System.Drawing.Point(0, 363)
        Me.SelectionPanelControl.Name = "SelectionPanelControl"
        Me.SelectionPanelControl.Size = New System.Drawing.Size(782, 41)
        Me.SelectionPanelControl.TabIndex = 0
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.ImageIndex = 1
        Me.CancelSimpleButton.ImageList = Me.SmallImageCollection
        Me.CancelSimpleButton.Location = New System.Drawing.Point(702, 12)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "Symbol Check 2.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "Symbol Restricted 2.png")
        '
        'SelectSimpleButton
        '
        Me.SelectSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectSimpleButton.ImageIndex = 0
        Me.SelectSimpleButton.ImageList = Me.SmallImageCollection
        Me.SelectSimpleButton.Location = New System.Drawing.Point(616, 11)
        Me.SelectSimpleButton.Name = "SelectSimpleButton"
        Me.SelectSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.SelectSimpleButton.TabIndex = 0
        Me.SelectSimpleButton.Text = "Aceptar"
        '
        'FiltersGridControl
        '
        Me.FiltersGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FiltersGridControl.Location = New System.Drawing.Point(0, 0)
        Me.FiltersGridControl.MainView = Me.FiltersGridView
        Me.FiltersGridControl.MenuManager = Me.RibbonControl
        Me.FiltersGridControl.Name = "FiltersGridControl"
        Me.FiltersGridControl.Size = New System.Drawing.Size(782, 363)
        Me.FiltersGridControl.TabIndex = 1
        Me.FiltersGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FiltersGridView})
        '
        'FiltersGridView
        '
        Me.FiltersGridView.GridControl = Me.FiltersGridControl
        Me.FiltersGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.FiltersGridView.Name = "FiltersGridView"
        Me.FiltersGridView.OptionsBehavior.Editable = False
        Me.FiltersGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.FiltersGridView.OptionsView.ColumnAutoWidth = False
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup, Me.RibbonPageGroup1})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.AddFilterBarButtonItem)
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.EditFilterBarButtonItem)
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.DeleteFilterBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'AddFilterBarButtonItem
        '
        Me.AddFilterBarButtonItem.Caption = "Agregar Filtro"
        Me.AddFilterBarButtonItem.Id = 7
        Me.AddFilterBarButtonItem.LargeImageIndex = 0
        Me.AddFilterBarButtonItem.Name = "AddFilterBarButtonItem"
        ToolTipTitleItem7.Text = "Agregar Filtro"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Agrega una nueva configuración de filtro"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem8)
        Me.AddFilterBarButtonItem.SuperTip = SuperToolTip7
        '
        'EditFilterBarButtonItem
        '
        Me.EditFilterBarButtonItem.Caption = "Editar Filtro"
        Me.EditFilterBarButtonItem.Id = 8
        Me.EditFilterBarButtonItem.LargeImageIndex = 2
        Me.EditFilterBarButtonItem.Name = "EditFilterBarButtonItem"
        ToolTipTitleItem9.Text = "Editar Filtro"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Editar el filtro seleccionado"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem9)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem10)
        Me.EditFilterBarButtonItem.SuperTip = SuperToolTip8
        '
        'DeleteFilterBarButtonItem
        '
        Me.DeleteFilterBarButtonItem.Caption = "Borrar Filtro"
        Me.DeleteFilterBarButtonItem.Id = 9
        Me.DeleteFilterBarButtonItem.LargeImageIndex = 1
        Me.DeleteFilterBarButtonItem.Name = "DeleteFilterBarButtonItem"
        ToolTipTitleItem11.Text = "Borrar Filtro"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Borrar el filtro seleccionado" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem11)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem12)
        Me.DeleteFilterBarButtonItem.SuperTip = SuperToolTip9
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.LargeImageIndex = 7
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 10
        Me.Export2ExcelBarButtonItem.LargeImageIndex = 6
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Filter Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Filter Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Filter.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 12
        Me.SearchBarButtonItem.LargeImageIndex = 8
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC440013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC440013"
        Me.Text = "CONFIGURACIÓN/SELECCION DE FILTROS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectionPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectionPanelControl.ResumeLayout(False)
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltersGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltersGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SelectionPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FiltersGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FiltersGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SelectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteFilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
