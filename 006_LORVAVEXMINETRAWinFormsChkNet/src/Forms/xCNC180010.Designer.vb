Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNC180010
    Inherits eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC180010))
        Dim superToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim superToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        ProjetsGridControl = New DevExpress.XtraGrid.GridControl()
        ProjectsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ProjectKeyGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ProjectNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CreationDateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ProductVersionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        LargeImageCollection = New DevExpress.Utils.ImageCollection()
        ProjectsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        ProjectsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        SelectProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        ConsultProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CreateProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        DeleteProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CopyProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        RestoreDatabaseBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        PluginsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        BackupProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjetsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SelectProjectBarButtonItem, Me.ConsultProjectBarButtonItem, Me.CreateProjectBarButtonItem, Me.DeleteProjectBarButtonItem, Me.BackupProjectBarButtonItem, Me.PluginsBarButtonItem, Me.CopyProjectBarButtonItem, Me.RestoreDatabaseBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ProjectsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(776, 132)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ProjetsGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 132)
        Me.ClientPanel.Size = New System.Drawing.Size(776, 424)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'ProjetsGridControl
        '
        Me.ProjetsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjetsGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ProjetsGridControl.MainView = Me.ProjectsGridView
        Me.ProjetsGridControl.MenuManager = Me.RibbonControl
        Me.ProjetsGridControl.Name = "ProjetsGridControl"
        Me.ProjetsGridControl.Size = New System.Drawing.Size(776, 424)
        Me.ProjetsGridControl.TabIndex = 0
        Me.ProjetsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectsGridView})
        '
        'ProjectsGridView
        '
        Me.ProjectsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.ProjectKeyGridColumn, Me.ProjectNameGridColumn, Me.CreationDateGridColumn, Me.ProductVersionGridColumn})
        Me.ProjectsGridView.GridControl = Me.ProjetsGridControl
        Me.ProjectsGridView.GroupPanelText = "Arrastre una columna aqui para agrupar en base a esa columna"
        Me.ProjectsGridView.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "ConfigurationName", Me.ProjectNameGridColumn, "Proyectos: {0}")})
        Me.ProjectsGridView.Name = "ProjectsGridView"
        Me.ProjectsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.ProjectsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.ProjectsGridView.OptionsBehavior.Editable = False
        Me.ProjectsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ProjectsGridView.OptionsView.ShowFooter = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.ToolTip = "Id del proyecto"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'ProjectKeyGridColumn
        '
        Me.ProjectKeyGridColumn.Caption = "Clave"
        Me.ProjectKeyGridColumn.FieldName = "ProjectKey"
        Me.ProjectKeyGridColumn.Name = "ProjectKeyGridColumn"
        Me.ProjectKeyGridColumn.ToolTip = "Clave del Proyecto"
        Me.ProjectKeyGridColumn.Visible = True
        Me.ProjectKeyGridColumn.VisibleIndex = 1
        '
        'ProjectNameGridColumn
        '
        Me.ProjectNameGridColumn.Caption = "Nombre Proyecto"
        Me.ProjectNameGridColumn.FieldName = "ConfigurationName"
        Me.ProjectNameGridColumn.Name = "ProjectNameGridColumn"
        Me.ProjectNameGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "ConfigurationName", "Proyectos: {0}")})
        Me.ProjectNameGridColumn.ToolTip = "Nombre del proyecto de minetra"
        Me.ProjectNameGridColumn.Visible = True
        Me.ProjectNameGridColumn.VisibleIndex = 2
        '
        'CreationDateGridColumn
        '
        Me.CreationDateGridColumn.Caption = "Fecha Creación"
        Me.CreationDateGridColumn.FieldName = "CreationDate"
        Me.CreationDateGridColumn.Name = "CreationDateGridColumn"
        Me.CreationDateGridColumn.ToolTip = "Fecha de creación del proyecto"
        Me.CreationDateGridColumn.Visible = True
        Me.CreationDateGridColumn.VisibleIndex = 3
        '
        'ProductVersionGridColumn
        '
        Me.ProductVersionGridColumn.Caption = "Version"
        Me.ProductVersionGridColumn.FieldName = "Exe_Version"
        Me.ProductVersionGridColumn.Name = "ProductVersionGridColumn"
        Me.ProductVersionGridColumn.ToolTip = "Version del producto"
        Me.ProductVersionGridColumn.Visible = True
        Me.ProductVersionGridColumn.VisibleIndex = 4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Cabinet 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Cabinet 2 Check.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Cabinet 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Cabinet 2 Information.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Data 1 Process 1.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Help Index Results.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Cabinet 2 Storage.png")
        '
        'ProjectsRibbonPage
        '
        Me.ProjectsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ProjectsRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.ProjectsRibbonPage.Name = "ProjectsRibbonPage"
        Me.ProjectsRibbonPage.Text = "Proyectos"
        '
        'ProjectsRibbonPageGroup
        '
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.SelectProjectBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.ConsultProjectBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.CreateProjectBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.DeleteProjectBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.CopyProjectBarButtonItem)
        Me.ProjectsRibbonPageGroup.ItemLinks.Add(Me.RestoreDatabaseBarButtonItem)
        Me.ProjectsRibbonPageGroup.Name = "ProjectsRibbonPageGroup"
        Me.ProjectsRibbonPageGroup.Text = "Administracion de Proyectos"
        '
        'SelectProjectBarButtonItem
        '
        Me.SelectProjectBarButtonItem.Caption = "Seleccionar Proyecto"
        Me.SelectProjectBarButtonItem.Id = 7
        Me.SelectProjectBarButtonItem.LargeImageIndex = 1
        Me.SelectProjectBarButtonItem.Name = "SelectProjectBarButtonItem"
        toolTipTitleItem13.Text = "Seleccionar Proyecto"
        toolTipItem13.LeftIndent = 6
        toolTipItem13.Text = "Seleccione el proyecto para que el minetra trabaje con esa area de datos."
        toolTipTitleItem14.LeftIndent = 6
        toolTipTitleItem14.Text = "Soluciones Ejemplo"
        superToolTip7.Items.Add(toolTipTitleItem13)
        superToolTip7.Items.Add(toolTipItem13)
        superToolTip7.Items.Add(toolTipSeparatorItem7)
        superToolTip7.Items.Add(toolTipTitleItem14)
        Me.SelectProjectBarButtonItem.SuperTip = superToolTip7
        '
        'ConsultProjectBarButtonItem
        '
        Me.ConsultProjectBarButtonItem.Caption = "Consultar Proyecto"
        Me.ConsultProjectBarButtonItem.Id = 8
        Me.ConsultProjectBarButtonItem.LargeImageIndex = 3
        Me.ConsultProjectBarButtonItem.Name = "ConsultProjectBarButtonItem"
        toolTipTitleItem15.Text = "Consultar Proyecto"
        toolTipItem14.LeftIndent = 6
        toolTipItem14.Text = "Consulte los datos de conexión al proyecto."
        toolTipTitleItem16.LeftIndent = 6
        toolTipTitleItem16.Text = "Soluciones Ejemplo"
        superToolTip8.Items.Add(toolTipTitleItem15)
        superToolTip8.Items.Add(toolTipItem14)
        superToolTip8.Items.Add(toolTipSeparatorItem8)
        superToolTip8.Items.Add(toolTipTitleItem16)
        Me.ConsultProjectBarButtonItem.SuperTip = superToolTip8
        '
        'CreateProjectBarButtonItem
        '
        Me.CreateProjectBarButtonItem.Caption = "Crear Proyecto"
        Me.CreateProjectBarButtonItem.Id = 9
        Me.CreateProjectBarButtonItem.LargeImageIndex = 0
        Me.CreateProjectBarButtonItem.Name = "CreateProjectBarButtonItem"
        toolTipTitleItem17.Text = "Crear Proyecto"
        toolTipItem15.LeftIndent = 6
        toolTipItem15.Text = "Crear un nuevo proyecto de minetra."
        toolTipTitleItem18.LeftIndent = 6
        toolTipTitleItem18.Text = "Soluciones Ejemplo"
        superToolTip9.Items.Add(toolTipTitleItem17)
        superToolTip9.Items.Add(toolTipItem15)
        superToolTip9.Items.Add(toolTipSeparatorItem9)
        superToolTip9.Items.Add(toolTipTitleItem18)
        Me.CreateProjectBarButtonItem.SuperTip = superToolTip9
        '
        'DeleteProjectBarButtonItem
        '
        Me.DeleteProjectBarButtonItem.Caption = "Borrar Proyecto"
        Me.DeleteProjectBarButtonItem.Id = 10
        Me.DeleteProjectBarButtonItem.LargeImageIndex = 2
        Me.DeleteProjectBarButtonItem.Name = "DeleteProjectBarButtonItem"
        toolTipTitleItem19.Text = "Borrar Proyecto"
        toolTipItem16.LeftIndent = 6
        toolTipItem16.Text = "Borra el proyecto especificado y todos los datos que este contiene."
        toolTipTitleItem20.LeftIndent = 6
        toolTipTitleItem20.Text = "Soluciones Ejemplo"
        superToolTip10.Items.Add(toolTipTitleItem19)
        superToolTip10.Items.Add(toolTipItem16)
        superToolTip10.Items.Add(toolTipSeparatorItem10)
        superToolTip10.Items.Add(toolTipTitleItem20)
        Me.DeleteProjectBarButtonItem.SuperTip = superToolTip10
        '
        'CopyProjectBarButtonItem
        '
        Me.CopyProjectBarButtonItem.Caption = "Copiar Proyecto"
        Me.CopyProjectBarButtonItem.Id = 13
        Me.CopyProjectBarButtonItem.LargeImageIndex = 6
        Me.CopyProjectBarButtonItem.Name = "CopyProjectBarButtonItem"
        toolTipTitleItem21.Text = "Copiar Proyecto"
        toolTipItem17.LeftIndent = 6
        toolTipItem17.Text = "Copia la base de datos del proyecto seleccionado a una nueva base de datos y gene" & _
    "ra un nuevo proyecto."
        toolTipTitleItem22.LeftIndent = 6
        toolTipTitleItem22.Text = "Soluciones Ejemplo"
        superToolTip11.Items.Add(toolTipTitleItem21)
        superToolTip11.Items.Add(toolTipItem17)
        superToolTip11.Items.Add(toolTipSeparatorItem11)
        superToolTip11.Items.Add(toolTipTitleItem22)
        Me.CopyProjectBarButtonItem.SuperTip = superToolTip11
        '
        'RestoreDatabaseBarButtonItem
        '
        Me.RestoreDatabaseBarButtonItem.Caption = "Restaurar Proyecto"
        Me.RestoreDatabaseBarButtonItem.Id = 14
        Me.RestoreDatabaseBarButtonItem.LargeImageIndex = 6
        Me.RestoreDatabaseBarButtonItem.Name = "RestoreDatabaseBarButtonItem"
        toolTipTitleItem23.Text = "Restaurar Proyecto"
        toolTipItem18.LeftIndent = 6
        toolTipItem18.Text = "Esta opción le permite restaurar un proyecto en base a archivos de respaldo .bak"
        toolTipTitleItem24.LeftIndent = 6
        toolTipTitleItem24.Text = "Soluciones Ejemplo"
        superToolTip12.Items.Add(toolTipTitleItem23)
        superToolTip12.Items.Add(toolTipItem18)
        superToolTip12.Items.Add(toolTipSeparatorItem12)
        superToolTip12.Items.Add(toolTipTitleItem24)
        Me.RestoreDatabaseBarButtonItem.SuperTip = superToolTip12
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PluginsBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.BackupProjectBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Otras Herramientas"
        '
        'PluginsBarButtonItem
        '
        Me.PluginsBarButtonItem.Caption = "Programas Prefabricados"
        Me.PluginsBarButtonItem.Id = 12
        Me.PluginsBarButtonItem.LargeImageIndex = 5
        Me.PluginsBarButtonItem.Name = "PluginsBarButtonItem"
        toolTipTitleItem25.Text = "Programas prefabricados"
        toolTipItem19.LeftIndent = 6
        toolTipItem19.Text = "Puedes instalar en tu proyecto alguno de nuestros sistemas que hemos desarrollado" & _
    " para que unicamente lo instales y empieces a utilizarlo."
        toolTipTitleItem26.LeftIndent = 6
        toolTipTitleItem26.Text = "Soluciones Ejemplo"
        superToolTip13.Items.Add(toolTipTitleItem25)
        superToolTip13.Items.Add(toolTipItem19)
        superToolTip13.Items.Add(toolTipSeparatorItem13)
        superToolTip13.Items.Add(toolTipTitleItem26)
        Me.PluginsBarButtonItem.SuperTip = superToolTip13
        '
        'BackupProjectBarButtonItem
        '
        Me.BackupProjectBarButtonItem.Caption = "Respaldar Proyecto"
        Me.BackupProjectBarButtonItem.Id = 11
        Me.BackupProjectBarButtonItem.LargeImageIndex = 4
        Me.BackupProjectBarButtonItem.Name = "BackupProjectBarButtonItem"
        toolTipTitleItem27.Text = "Respaldar Proyecto"
        toolTipItem20.LeftIndent = 6
        toolTipItem20.Text = "Respaldar las bases de datos de un proyecto, en el directorio especificado en la " & _
    "configuración general del mismo. Esta opcion solo se puede ejecutar en el mismo " & _
    "servidor de la base de datos."
        toolTipTitleItem28.LeftIndent = 6
        toolTipTitleItem28.Text = "Soluciones Ejemplo"
        superToolTip14.Items.Add(toolTipTitleItem27)
        superToolTip14.Items.Add(toolTipItem20)
        superToolTip14.Items.Add(toolTipSeparatorItem14)
        superToolTip14.Items.Add(toolTipTitleItem28)
        Me.BackupProjectBarButtonItem.SuperTip = superToolTip14
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'xCNC180010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(776, 579)
        Me.Name = "xCNC180010"
        Me.Text = "ADMINISTRACIÓN DE PROYECTOS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjetsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProjetsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProjectsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProjectKeyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProjectNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CreationDateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProductVersionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SelectProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProjectsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ProjectsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ConsultProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CreateProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BackupProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PluginsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents CopyProjectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents RestoreDatabaseBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
