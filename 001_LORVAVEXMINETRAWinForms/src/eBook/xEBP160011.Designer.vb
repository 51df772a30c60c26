Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBP160011
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBP160011))
        Me.RowsToDeleteGridControl = New DevExpress.XtraGrid.GridControl()
        Me.RowsToDeleteGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DeleteRowsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.BookRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BookBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.BookRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.FilterBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.FilterRepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.LoadDataBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.DeleteRowsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopyRowsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MoveRowsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowsToDeleteGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RowsToDeleteGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BookBarEditItem, Me.DeleteRowsBarButtonItem, Me.LoadDataBarButtonItem, Me.FilterBarEditItem, Me.CopyRowsBarButtonItem, Me.MoveRowsBarButtonItem, Me.PreviewBarButtonItem, Me.Export2ExcelBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.DeleteRowsRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.BookRepositoryItemLookUpEdit, Me.FilterRepositoryItemButtonEdit})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.RowsToDeleteGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        '
        'RepositoryItemProgressBar1
        '
        '
        'RowsToDeleteGridControl
        '
        Me.RowsToDeleteGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RowsToDeleteGridControl.Location = New System.Drawing.Point(0, 0)
        Me.RowsToDeleteGridControl.MainView = Me.RowsToDeleteGridView
        Me.RowsToDeleteGridControl.MenuManager = Me.RibbonControl
        Me.RowsToDeleteGridControl.Name = "RowsToDeleteGridControl"
        Me.RowsToDeleteGridControl.Size = New System.Drawing.Size(782, 404)
        Me.RowsToDeleteGridControl.TabIndex = 0
        Me.RowsToDeleteGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.RowsToDeleteGridView})
        '
        'RowsToDeleteGridView
        '
        Me.RowsToDeleteGridView.GridControl = Me.RowsToDeleteGridControl
        Me.RowsToDeleteGridView.Name = "RowsToDeleteGridView"
        Me.RowsToDeleteGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.RowsToDeleteGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.RowsToDeleteGridView.OptionsBehavior.Editable = False
        Me.RowsToDeleteGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RowsToDeleteGridView.OptionsView.ColumnAutoWidth = False
        Me.RowsToDeleteGridView.OptionsView.EnableAppearanceEvenRow = True
        Me.RowsToDeleteGridView.OptionsView.ShowGroupPanel = False
        Me.RowsToDeleteGridView.OptionsView.ShowViewCaption = True
        Me.RowsToDeleteGridView.ViewCaption = "Registros a eliminar"
        '
        'DeleteRowsRibbonPage
        '
        Me.DeleteRowsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.BookRibbonPageGroup, Me.OptionsRibbonPageGroup, Me.RibbonPageGroup1})
        Me.DeleteRowsRibbonPage.Name = "DeleteRowsRibbonPage"
        Me.DeleteRowsRibbonPage.Text = "Eliminación de Registros"
        '
        'BookRibbonPageGroup
        '
        Me.BookRibbonPageGroup.ItemLinks.Add(Me.BookBarEditItem)
        Me.BookRibbonPageGroup.ItemLinks.Add(Me.FilterBarEditItem)
        Me.BookRibbonPageGroup.ItemLinks.Add(Me.LoadDataBarButtonItem)
        Me.BookRibbonPageGroup.Name = "BookRibbonPageGroup"
        Me.BookRibbonPageGroup.Text = "Seleccion del book"
        '
        'BookBarEditItem
        '
        Me.BookBarEditItem.Caption = "Book:"
        Me.BookBarEditItem.Edit = Me.BookRepositoryItemLookUpEdit
        Me.BookBarEditItem.Id = 6
        Me.BookBarEditItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookBarEditItem.ItemAppearance.Normal.Options.UseFont = True
        Me.BookBarEditItem.Name = "BookBarEditItem"
        ToolTipTitleItem37.Text = "Book"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Seleccione un book con el cual desea trabajar."
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "Altamar Systems"
        SuperToolTip13.Items.Add(ToolTipTitleItem37)
        SuperToolTip13.Items.Add(ToolTipItem37)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem38)
        Me.BookBarEditItem.SuperTip = SuperToolTip13
        Me.BookBarEditItem.Width = 150
        '
        'BookRepositoryItemLookUpEdit
        '
        Me.BookRepositoryItemLookUpEdit.AutoHeight = False
        Me.BookRepositoryItemLookUpEdit.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.BookRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.BookRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_bloq", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("des_bloq", "Nombre"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nom_largo", "Descripcion")})
        Me.BookRepositoryItemLookUpEdit.Name = "BookRepositoryItemLookUpEdit"
        Me.BookRepositoryItemLookUpEdit.NullText = "[Selecciones un book]"
        '
        'FilterBarEditItem
        '
        Me.FilterBarEditItem.Caption = "Filtro:"
        Me.FilterBarEditItem.Description = "Filtro que se utilizará para seleccionar los registros con los cuales desea tra" & _
    "bajar"
        Me.FilterBarEditItem.Edit = Me.FilterRepositoryItemButtonEdit
        Me.FilterBarEditItem.Id = 9
        Me.FilterBarEditItem.Name = "FilterBarEditItem"
        ToolTipTitleItem39.Text = "Filtro"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Filtro que se utilizará para seleccionar los registros con los cuales desea traba" & _
    "jar"
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "Altamar Systems"
        SuperToolTip14.Items.Add(ToolTipTitleItem39)
        SuperToolTip14.Items.Add(ToolTipItem38)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip14.Items.Add(ToolTipTitleItem40)
        Me.FilterBarEditItem.SuperTip = SuperToolTip14
        Me.FilterBarEditItem.Width = 250
        '
        'FilterRepositoryItemButtonEdit
        '
        Me.FilterRepositoryItemButtonEdit.AutoHeight = False
        Me.FilterRepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FilterRepositoryItemButtonEdit.Name = "FilterRepositoryItemButtonEdit"
        '
        'LoadDataBarButtonItem
        '
        Me.LoadDataBarButtonItem.Caption = "Cargar Registros"
        Me.LoadDataBarButtonItem.Description = "Carga los registros correspondientes al book y al filtro seleccionado."
        Me.LoadDataBarButtonItem.Id = 8
        Me.LoadDataBarButtonItem.LargeImageIndex = 6
        Me.LoadDataBarButtonItem.Name = "LoadDataBarButtonItem"
        ToolTipTitleItem41.Text = "Cargar Registros"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Carga los registros correspondientes al book y al filtro seleccionado."
        ToolTipTitleItem42.LeftIndent = 6
        ToolTipTitleItem42.Text = "Altamar Systems"
        SuperToolTip15.Items.Add(ToolTipTitleItem41)
        SuperToolTip15.Items.Add(ToolTipItem39)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip15.Items.Add(ToolTipTitleItem42)
        Me.LoadDataBarButtonItem.SuperTip = SuperToolTip15
        '
        'OptionsRibbonPageGroup
        '
        Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.DeleteRowsBarButtonItem)
        Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.CopyRowsBarButtonItem)
        Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.MoveRowsBarButtonItem)
        Me.OptionsRibbonPageGroup.Name = "OptionsRibbonPageGroup"
        Me.OptionsRibbonPageGroup.Text = "Opciones"
        '
        'DeleteRowsBarButtonItem
        '
        Me.DeleteRowsBarButtonItem.Caption = "Borrar los registros"
        Me.DeleteRowsBarButtonItem.Id = 7
        Me.DeleteRowsBarButtonItem.LargeImageIndex = 1
        Me.DeleteRowsBarButtonItem.Name = "DeleteRowsBarButtonItem"
        ToolTipTitleItem43.Text = "Borrar los registros"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Borrar los registros que se muestra en el grid de resultados del filtro. PRECAUC" & _
    "IÓN, esta instrucción no tiene reversa."
        ToolTipTitleItem44.LeftIndent = 6
        ToolTipTitleItem44.Text = "Altamar Systems"
        SuperToolTip16.Items.Add(ToolTipTitleItem43)
        SuperToolTip16.Items.Add(ToolTipItem40)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip16.Items.Add(ToolTipTitleItem44)
        Me.DeleteRowsBarButtonItem.SuperTip = SuperToolTip16
        '
        'CopyRowsBarButtonItem
        '
        Me.CopyRowsBarButtonItem.Caption = "Copiar a otro book"
        Me.CopyRowsBarButtonItem.Description = "Copia los registros que se muestran en el grid a otro book. (APPEND)"
        Me.CopyRowsBarButtonItem.Id = 10
        Me.CopyRowsBarButtonItem.LargeImageIndex = 0
        Me.CopyRowsBarButtonItem.Name = "CopyRowsBarButtonItem"
        ToolTipTitleItem45.Text = "Copiar a otro book"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Copia los registros que se muestran en el grid a otro book. (APPEND)"
        ToolTipTitleItem46.LeftIndent = 6
        ToolTipTitleItem46.Text = "Altamar Systems"
        SuperToolTip17.Items.Add(ToolTipTitleItem45)
        SuperToolTip17.Items.Add(ToolTipItem41)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip17.Items.Add(ToolTipTitleItem46)
        Me.CopyRowsBarButtonItem.SuperTip = SuperToolTip17
        '
        'MoveRowsBarButtonItem
        '
        Me.MoveRowsBarButtonItem.Caption = "Mover Registros"
        Me.MoveRowsBarButtonItem.Description = "Mueve los registros seleccionados del book actual hacia un book destino. Es decir" & _
    ", los registros se eliminan del book origen y se guardan en el book destino. "
        Me.MoveRowsBarButtonItem.Id = 11
        Me.MoveRowsBarButtonItem.LargeImageIndex = 1
        Me.MoveRowsBarButtonItem.Name = "MoveRowsBarButtonItem"
        ToolTipTitleItem47.Text = "Mover Registros"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Mueve los registros seleccionados del book actual hacia un book destino. Es decir" & _
    ", los registros se eliminan del book origen y se guardan en el book destino. (APPEND AND DELETE)"
        ToolTipTitleItem48.LeftIndent = 6
        ToolTipTitleItem48.Text = "Altamar Systems"
        SuperToolTip18.Items.Add(ToolTipTitleItem47)
        SuperToolTip18.Items.Add(ToolTipItem42)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem48)
        Me.MoveRowsBarButtonItem.SuperTip = SuperToolTip18
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Table Row Add After.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Table Row Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Symbol Search.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1372128105_find.png")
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
        Me.PreviewBarButtonItem.Id = 12
        Me.PreviewBarButtonItem.LargeImageIndex = 4
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 13
        Me.Export2ExcelBarButtonItem.LargeImageIndex = 3
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 14
        Me.SearchBarButtonItem.LargeImageIndex = 5
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBP160011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBP160011"
        Me.Text = "Eliminación masiva de registros de un book."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowsToDeleteGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RowsToDeleteGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RowsToDeleteGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents RowsToDeleteGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BookBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BookRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents DeleteRowsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BookRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DeleteRowsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LoadDataBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FilterBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents FilterRepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents CopyRowsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MoveRowsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
#End Region
End Class
End Namespace
