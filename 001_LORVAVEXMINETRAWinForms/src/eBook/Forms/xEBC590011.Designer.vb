Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC590011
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC590011))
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
        Me.SubsetGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SubsetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FabitoRepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.SubsetRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.SubsetRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ViewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FabitoRepositoryItemGridLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.ViewBarButtonItem, Me.PreviewBarButtonItem, Me.ExcelBarButtonItem, Me.SearchBarButtonItem, Me.ProcessesBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.SubsetRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SubsetGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SubsetGridControl
        '
        Me.SubsetGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubsetGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SubsetGridControl.MainView = Me.SubsetGridView
        Me.SubsetGridControl.MenuManager = Me.RibbonControl
        Me.SubsetGridControl.Name = "SubsetGridControl"
        Me.SubsetGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.FabitoRepositoryItemGridLookUpEdit})
        Me.SubsetGridControl.Size = New System.Drawing.Size(782, 417)
        Me.SubsetGridControl.TabIndex = 0
        Me.SubsetGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SubsetGridView})
        '
        'SubsetGridView
        '
        Me.SubsetGridView.GridControl = Me.SubsetGridControl
        Me.SubsetGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.SubsetGridView.Name = "SubsetGridView"
        Me.SubsetGridView.OptionsBehavior.Editable = False
        Me.SubsetGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SubsetGridView.OptionsView.ColumnAutoWidth = False
        '
        'FabitoRepositoryItemGridLookUpEdit
        '
        Me.FabitoRepositoryItemGridLookUpEdit.AutoHeight = False
        Me.FabitoRepositoryItemGridLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FabitoRepositoryItemGridLookUpEdit.Name = "FabitoRepositoryItemGridLookUpEdit"
        Me.FabitoRepositoryItemGridLookUpEdit.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 7
        Me.AddBarButtonItem.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Agrega un nuevo subconjunto"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Contoso Labs"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Table Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Table Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Table.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Table Row View.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Symbol Configuration 3.png")
        '
        'SubsetRibbonPage
        '
        Me.SubsetRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SubsetRibbonPageGroup, Me.RibbonPageGroup1})
        Me.SubsetRibbonPage.Name = "SubsetRibbonPage"
        Me.SubsetRibbonPage.Text = "Configuración de Subconjuntos"
        '
        'SubsetRibbonPageGroup
        '
        Me.SubsetRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.SubsetRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.SubsetRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.SubsetRibbonPageGroup.ItemLinks.Add(Me.ViewBarButtonItem)
        Me.SubsetRibbonPageGroup.ItemLinks.Add(Me.ProcessesBarButtonItem)
        Me.SubsetRibbonPageGroup.Name = "SubsetRibbonPageGroup"
        Me.SubsetRibbonPageGroup.Text = "Configuracion de subconjuntos"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 8
        Me.EditBarButtonItem.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Editar el subconjunto seleccionado"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Contoso Labs"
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
        Me.DeleteBarButtonItem.LargeImageIndex = 1
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Borrar el subconjunto seleccionado"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Contoso Labs"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'ViewBarButtonItem
        '
        Me.ViewBarButtonItem.Caption = "Visualizar"
        Me.ViewBarButtonItem.Id = 10
        Me.ViewBarButtonItem.LargeImageIndex = 3
        Me.ViewBarButtonItem.Name = "ViewBarButtonItem"
        ToolTipTitleItem7.Text = "Visualizar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Visualizar el subconjunto seleccionado"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Contoso Labs"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ViewBarButtonItem.SuperTip = SuperToolTip4
        '
        'ProcessesBarButtonItem
        '
        Me.ProcessesBarButtonItem.Caption = "Procesos"
        Me.ProcessesBarButtonItem.Id = 14
        Me.ProcessesBarButtonItem.LargeImageIndex = 9
        Me.ProcessesBarButtonItem.Name = "ProcessesBarButtonItem"
        ToolTipTitleItem9.Text = "Procesos"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Ejeucuta el formulario que permite configurar los procesos del subconjunto seleccionado."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso Labs"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ProcessesBarButtonItem.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista preliminar"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.LargeImageIndex = 7
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'ExcelBarButtonItem
        '
        Me.ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExcelBarButtonItem.Id = 12
        Me.ExcelBarButtonItem.LargeImageIndex = 6
        Me.ExcelBarButtonItem.Name = "ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.LargeImageIndex = 8
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC590011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC590011"
        Me.Text = "CONFIGURACIÓN DE SUBCONJUNTOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FabitoRepositoryItemGridLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SubsetGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SubsetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SubsetRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SubsetRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ViewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ProcessesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FabitoRepositoryItemGridLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
