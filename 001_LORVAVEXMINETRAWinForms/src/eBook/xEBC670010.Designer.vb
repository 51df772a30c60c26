Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC670010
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
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC670010))
        Me.BookTreeRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddNewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HierarchyRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExpandirBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ContraerBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UnLockBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LockBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.CtrL_Organigrama1 = New LORVAVEX.MINETRA.WinForms.CTRL_Organigrama()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddNewBarButtonItem, Me.EditBarButtonItem, Me.UnLockBarButtonItem, Me.LockBarButtonItem, Me.SaveBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.ExpandirBarButtonItem, Me.ContraerBarButtonItem, Me.SearchBarButtonItem, Me.DeleteBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 21
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.BookTreeRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CtrL_Organigrama1)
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
        'BookTreeRibbonPage
        '
        Me.BookTreeRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.HierarchyRibbonPageGroup, Me.ProcessRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.BookTreeRibbonPage.Name = "BookTreeRibbonPage"
        Me.BookTreeRibbonPage.Text = "Arbol Jerarquico"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddNewBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'AddNewBarButtonItem
        '
        Me.AddNewBarButtonItem.Caption = "Agregar Nuevo"
        Me.AddNewBarButtonItem.Description = "Agregue un nuevo elemento al árbol."
        Me.AddNewBarButtonItem.Id = 8
        Me.AddNewBarButtonItem.LargeImageIndex = 9
        Me.AddNewBarButtonItem.Name = "AddNewBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar Nuevo"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Con esta opción agregue un nuevo elemento al árbol jerarquico."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Vertex Labs"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddNewBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 10
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Con esta opcion usted podrá editar los datos del elemento del árbol seleccionado" &
    "."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Vertex Labs"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 20
        Me.DeleteBarButtonItem.LargeImageIndex = 20
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        Me.DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'HierarchyRibbonPageGroup
        '
        Me.HierarchyRibbonPageGroup.ItemLinks.Add(Me.ExpandirBarButtonItem)
        Me.HierarchyRibbonPageGroup.ItemLinks.Add(Me.ContraerBarButtonItem)
        Me.HierarchyRibbonPageGroup.ItemLinks.Add(Me.UnLockBarButtonItem)
        Me.HierarchyRibbonPageGroup.ItemLinks.Add(Me.LockBarButtonItem)
        Me.HierarchyRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.HierarchyRibbonPageGroup.Name = "HierarchyRibbonPageGroup"
        Me.HierarchyRibbonPageGroup.Text = "Jerarquia"
        '
        'ExpandirBarButtonItem
        '
        Me.ExpandirBarButtonItem.Caption = "Expandir"
        Me.ExpandirBarButtonItem.Id = 17
        Me.ExpandirBarButtonItem.LargeImageIndex = 13
        Me.ExpandirBarButtonItem.Name = "ExpandirBarButtonItem"
        '
        'ContraerBarButtonItem
        '
        Me.ContraerBarButtonItem.Caption = "Contraer"
        Me.ContraerBarButtonItem.Id = 18
        Me.ContraerBarButtonItem.LargeImageIndex = 14
        Me.ContraerBarButtonItem.Name = "ContraerBarButtonItem"
        '
        'UnLockBarButtonItem
        '
        Me.UnLockBarButtonItem.Caption = "Desbloquear"
        Me.UnLockBarButtonItem.Id = 10
        Me.UnLockBarButtonItem.LargeImageIndex = 12
        Me.UnLockBarButtonItem.Name = "UnLockBarButtonItem"
        ToolTipTitleItem5.Text = "Debloquear"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Desbloquea el control para poder mover los elementos y modificar asi la jerarqui" &
    "a."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Vertex Labs"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.UnLockBarButtonItem.SuperTip = SuperToolTip3
        '
        'LockBarButtonItem
        '
        Me.LockBarButtonItem.Caption = "Bloquear"
        Me.LockBarButtonItem.Id = 11
        Me.LockBarButtonItem.LargeImageIndex = 11
        Me.LockBarButtonItem.Name = "LockBarButtonItem"
        ToolTipTitleItem7.Text = "Bloquear"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Bloquea el control para ya no permitir mover las jerarquias entre los elementos d" &
    "el arbol."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Vertex Labs"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.LockBarButtonItem.SuperTip = SuperToolTip4
        Me.LockBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 12
        Me.SaveBarButtonItem.LargeImageIndex = 18
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem9.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guarda las modificaciones realizadas en las jerarquias de los elementos del arbol" &
    "."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Vertex Labs"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip5
        '
        'ProcessRibbonPageGroup
        '
        Me.ProcessRibbonPageGroup.Name = "ProcessRibbonPageGroup"
        Me.ProcessRibbonPageGroup.Text = "Procesos"
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Otras Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Id = 13
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 17
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem11.Text = "Vista Previa"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Muestra una vista previa antes de la impresion."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Vertex Labs"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip6
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 14
        Me.ExportExcelBarButtonItem.LargeImageIndex = 16
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem13.Text = "Exportar a Excel"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Exporta la vista actual a una hora de Excel."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Vertex Labs"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip7
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 19
        Me.SearchBarButtonItem.LargeImageIndex = 19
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
        Me.LargeImageCollection.Images.SetKeyName(13, "Expand Vertical.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Undo.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Collapse.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Document 2 Delete.png")
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "zoom_16.png")
        '
        'CtrL_Organigrama1
        '
        Me.CtrL_Organigrama1.ABCRibbonPageGroup = Me.ABCRibbonPageGroup
        Me.CtrL_Organigrama1.AddNewBarButtonItem = Me.AddNewBarButtonItem
        Me.CtrL_Organigrama1.DeleteBarButtonItem = Me.DeleteBarButtonItem
        Me.CtrL_Organigrama1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrL_Organigrama1.EditBarButtonItem = Me.EditBarButtonItem
        Me.CtrL_Organigrama1.ExportExcelBarButtonItem = Me.ExportExcelBarButtonItem
        Me.CtrL_Organigrama1.LargeImageCollection = Me.LargeImageCollection
        Me.CtrL_Organigrama1.Location = New System.Drawing.Point(0, 0)
        Me.CtrL_Organigrama1.LockBarButtonItem = Me.LockBarButtonItem
        Me.CtrL_Organigrama1.Name = "CtrL_Organigrama1"
        Me.CtrL_Organigrama1.PrintPreviewBarButtonItem = Me.PrintPreviewBarButtonItem
        Me.CtrL_Organigrama1.ProcessRibbonPageGroup = Me.ProcessRibbonPageGroup
        Me.CtrL_Organigrama1.ProgramMessageBarStaticItem = Nothing
        Me.CtrL_Organigrama1.SaveBarButtonItem = Me.SaveBarButtonItem
        Me.CtrL_Organigrama1.Size = New System.Drawing.Size(782, 417)
        Me.CtrL_Organigrama1.TabIndex = 0
        Me.CtrL_Organigrama1.TreeStructCfg = Nothing
        Me.CtrL_Organigrama1.UnLockBarButtonItem = Me.UnLockBarButtonItem
        '
        'xEBC670010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC670010"
        Me.ShowInTaskbar = True
        Me.Text = "NOMBRE DEL ORGANIGRAMA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddNewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BookTreeRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HierarchyRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UnLockBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LockBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ProcessRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExpandirBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ContraerBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CtrL_Organigrama1 As CTRL_Organigrama
End Class
End Namespace
