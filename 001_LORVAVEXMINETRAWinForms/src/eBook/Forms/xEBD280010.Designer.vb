Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD280010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD280010))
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
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.UsuariosFirmantesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcesosRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProcButtonBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EjecutarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GruposFirmantesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GruposFirmantesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdCicloGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PasoFlujoTrabajoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.GruposFirmantesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GruposFirmantesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.Export2ExcelBarButtonItem, Me.SearchBarButtonItem, Me.EjecutarBarButtonItem, Me.UsuariosFirmantesBarButtonItem, Me.ProcButtonBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(782, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.DownSimpleButton)
        Me.ClientPanel.Controls.Add(Me.UpSimpleButton)
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 414)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup4, Me.ProcesosRibbonPageGroup, Me.RibbonPageGroup3, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Administracion de Grupos Firmantes"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite agregar una configuracion de catalagos."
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
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite Editar la configuracion del catalago seleccionado del grid."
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
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Mendiante esta opcion eliminaras el catalago seleccionado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.UsuariosFirmantesBarButtonItem)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Usuarios Firmantes"
        '
        'UsuariosFirmantesBarButtonItem
        '
        Me.UsuariosFirmantesBarButtonItem.Caption = "Ver Usuarios Firmantes"
        Me.UsuariosFirmantesBarButtonItem.Id = 15
        Me.UsuariosFirmantesBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.UsuariosFirmantesBarButtonItem.Name = "UsuariosFirmantesBarButtonItem"
        ToolTipTitleItem7.Text = "Usuarios Firmantes"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite configurar usuarios firmantes en el grupo seleccionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.UsuariosFirmantesBarButtonItem.SuperTip = SuperToolTip4
        '
        'ProcesosRibbonPageGroup
        '
        Me.ProcesosRibbonPageGroup.ItemLinks.Add(Me.ProcButtonBarButtonItem)
        Me.ProcesosRibbonPageGroup.Name = "ProcesosRibbonPageGroup"
        Me.ProcesosRibbonPageGroup.Text = "Procesos"
        '
        'ProcButtonBarButtonItem
        '
        Me.ProcButtonBarButtonItem.Caption = "Botones de los procesos"
        Me.ProcButtonBarButtonItem.Id = 16
        Me.ProcButtonBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.ProcButtonBarButtonItem.Name = "ProcButtonBarButtonItem"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.EjecutarBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Ejecutar"
        Me.RibbonPageGroup3.Visible = False
        '
        'EjecutarBarButtonItem
        '
        Me.EjecutarBarButtonItem.Caption = "Ejecutar"
        Me.EjecutarBarButtonItem.Id = 14
        Me.EjecutarBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.EjecutarBarButtonItem.Name = "EjecutarBarButtonItem"
        ToolTipTitleItem9.Text = "Ejecutar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite hacer modificaciones a la configuracion del catalago en forma de arbol jerárquico."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.EjecutarBarButtonItem.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 12
        Me.Export2ExcelBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1377201756_AutocompleteEdit.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1377201756_AutocompleteAdd.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1377201756_Autocompletedeleted.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1377297765_Perspective Button - Go.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "users_1.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "up-icon.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "down-icon.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Symbol Configuration 2.png")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.GruposFirmantesGridControl)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 414)
        Me.Panel1.TabIndex = 0
        '
        'GruposFirmantesGridControl
        '
        Me.GruposFirmantesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GruposFirmantesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.GruposFirmantesGridControl.MainView = Me.GruposFirmantesGridView
        Me.GruposFirmantesGridControl.MenuManager = Me.RibbonControl
        Me.GruposFirmantesGridControl.Name = "GruposFirmantesGridControl"
        Me.GruposFirmantesGridControl.Size = New System.Drawing.Size(664, 414)
        Me.GruposFirmantesGridControl.TabIndex = 1
        Me.GruposFirmantesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GruposFirmantesGridView})
        '
        'GruposFirmantesGridView
        '
        Me.GruposFirmantesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.codeGridColumn, Me.DescriptionGridColumn, Me.GridColumn5, Me.IdCicloGridColumn, Me.BookIdGridColumn, Me.PasoFlujoTrabajoGridColumn})
        Me.GruposFirmantesGridView.GridControl = Me.GruposFirmantesGridControl
        Me.GruposFirmantesGridView.GroupCount = 1
        Me.GruposFirmantesGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.GruposFirmantesGridView.Name = "GruposFirmantesGridView"
        Me.GruposFirmantesGridView.OptionsBehavior.Editable = False
        Me.GruposFirmantesGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.IdCicloGridColumn, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.GridColumn5, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "NUM_DOC"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "Nombre"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 2
        '
        'codeGridColumn
        '
        Me.codeGridColumn.Caption = "Clave"
        Me.codeGridColumn.FieldName = "Clave"
        Me.codeGridColumn.Name = "codeGridColumn"
        Me.codeGridColumn.OptionsColumn.AllowEdit = False
        Me.codeGridColumn.OptionsColumn.ReadOnly = True
        Me.codeGridColumn.Visible = True
        Me.codeGridColumn.VisibleIndex = 1
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripcion"
        Me.DescriptionGridColumn.FieldName = "Descripcion"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Orden Jerárquico"
        Me.GridColumn5.FieldName = "OrdenJerarquico"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'IdCicloGridColumn
        '
        Me.IdCicloGridColumn.Caption = "Id de Ciclo"
        Me.IdCicloGridColumn.FieldName = "CicloId"
        Me.IdCicloGridColumn.Name = "IdCicloGridColumn"
        Me.IdCicloGridColumn.OptionsColumn.AllowEdit = False
        Me.IdCicloGridColumn.OptionsColumn.ReadOnly = True
        Me.IdCicloGridColumn.Visible = True
        Me.IdCicloGridColumn.VisibleIndex = 1
        '
        'BookIdGridColumn
        '
        Me.BookIdGridColumn.Caption = "BookId"
        Me.BookIdGridColumn.FieldName = "BookId"
        Me.BookIdGridColumn.Name = "BookIdGridColumn"
        '
        'PasoFlujoTrabajoGridColumn
        '
        Me.PasoFlujoTrabajoGridColumn.Caption = "Paso Flujo de Trabajo"
        Me.PasoFlujoTrabajoGridColumn.FieldName = "PasoFlujoTrabajo"
        Me.PasoFlujoTrabajoGridColumn.Name = "PasoFlujoTrabajoGridColumn"
        Me.PasoFlujoTrabajoGridColumn.Visible = True
        Me.PasoFlujoTrabajoGridColumn.VisibleIndex = 5
        '
        'UpSimpleButton
        '
        Me.UpSimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.UpSimpleButton.ImageOptions.ImageIndex = 8
        Me.UpSimpleButton.ImageOptions.ImageList = Me.LargeImageCollection
        Me.UpSimpleButton.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.UpSimpleButton.Location = New System.Drawing.Point(679, 137)
        Me.UpSimpleButton.Name = "UpSimpleButton"
        Me.UpSimpleButton.Size = New System.Drawing.Size(75, 66)
        Me.UpSimpleButton.TabIndex = 1
        '
        'DownSimpleButton
        '
        Me.DownSimpleButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.DownSimpleButton.ImageOptions.ImageIndex = 9
        Me.DownSimpleButton.ImageOptions.ImageList = Me.LargeImageCollection
        Me.DownSimpleButton.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.DownSimpleButton.Location = New System.Drawing.Point(679, 209)
        Me.DownSimpleButton.Name = "DownSimpleButton"
        Me.DownSimpleButton.Size = New System.Drawing.Size(75, 66)
        Me.DownSimpleButton.TabIndex = 2
        '
        'xEBD280010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBD280010.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBD280010"
        Me.Text = "Administracion de Grupos Firmantes"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.GruposFirmantesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GruposFirmantesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EjecutarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UsuariosFirmantesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GruposFirmantesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GruposFirmantesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents codeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdCicloGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PasoFlujoTrabajoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProcButtonBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcesosRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
