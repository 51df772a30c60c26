Namespace Schedule.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xSCC120010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC120010))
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
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SchedulesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SchedulesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.Help1GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Help1RepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.Help2GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Help2RepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.Help3GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Help3RepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IsPublicGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.ScheduleConfigRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExecuteRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExecuteScheduleBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ActivityTypeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ScheduleProcessBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help1RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help2RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help3RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        'RibbonControl.ExpandCollapseItem
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ExecuteScheduleBarButtonItem, Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.ActivityTypeBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.ScheduleProcessBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 17
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ScheduleConfigRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SchedulesGridControl)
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
        'SchedulesGridControl
        '
        Me.SchedulesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SchedulesGridControl.MainView = Me.SchedulesGridView
        Me.SchedulesGridControl.MenuManager = Me.RibbonControl
        Me.SchedulesGridControl.Name = "SchedulesGridControl"
        Me.SchedulesGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.BookRepositoryItemLookUpEdit, Me.Help1RepositoryItemLookUpEdit, Me.Help2RepositoryItemLookUpEdit, Me.Help3RepositoryItemLookUpEdit})
        Me.SchedulesGridControl.Size = New System.Drawing.Size(782, 404)
        Me.SchedulesGridControl.TabIndex = 0
        Me.SchedulesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SchedulesGridView})
        '
        'SchedulesGridView
        '
        Me.SchedulesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.CodeGridColumn, Me.NameGridColumn, Me.BookGridColumn, Me.Help1GridColumn, Me.Help2GridColumn, Me.Help3GridColumn, Me.IsPublicGridColumn})
        Me.SchedulesGridView.GridControl = Me.SchedulesGridControl
        Me.SchedulesGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.SchedulesGridView.Name = "SchedulesGridView"
        Me.SchedulesGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.SchedulesGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.SchedulesGridView.OptionsBehavior.Editable = False
        Me.SchedulesGridView.OptionsBehavior.ReadOnly = True
        Me.SchedulesGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SchedulesGridView.OptionsView.ShowFooter = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "Id", "Registros {0}")})
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'CodeGridColumn
        '
        Me.CodeGridColumn.Caption = "Clave"
        Me.CodeGridColumn.FieldName = "Code"
        Me.CodeGridColumn.Name = "CodeGridColumn"
        Me.CodeGridColumn.Visible = True
        Me.CodeGridColumn.VisibleIndex = 1
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "Name"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 2
        '
        'BookGridColumn
        '
        Me.BookGridColumn.Caption = "Book"
        Me.BookGridColumn.ColumnEdit = Me.BookRepositoryItemLookUpEdit
        Me.BookGridColumn.FieldName = "BookId"
        Me.BookGridColumn.Name = "BookGridColumn"
        Me.BookGridColumn.Visible = True
        Me.BookGridColumn.VisibleIndex = 3
        '
        'BookRepositoryItemLookUpEdit
        '
        Me.BookRepositoryItemLookUpEdit.AutoHeight = False
        Me.BookRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookRepositoryItemLookUpEdit.Name = "BookRepositoryItemLookUpEdit"
        Me.BookRepositoryItemLookUpEdit.NullText = ""
        '
        'Help1GridColumn
        '
        Me.Help1GridColumn.Caption = "Ayuda 1"
        Me.Help1GridColumn.ColumnEdit = Me.Help1RepositoryItemLookUpEdit
        Me.Help1GridColumn.FieldName = "Help1Id"
        Me.Help1GridColumn.Name = "Help1GridColumn"
        Me.Help1GridColumn.Visible = True
        Me.Help1GridColumn.VisibleIndex = 4
        '
        'Help1RepositoryItemLookUpEdit
        '
        Me.Help1RepositoryItemLookUpEdit.AutoHeight = False
        Me.Help1RepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help1RepositoryItemLookUpEdit.Name = "Help1RepositoryItemLookUpEdit"
        Me.Help1RepositoryItemLookUpEdit.NullText = ""
        '
        'Help2GridColumn
        '
        Me.Help2GridColumn.Caption = "Ayuda 2"
        Me.Help2GridColumn.ColumnEdit = Me.Help2RepositoryItemLookUpEdit
        Me.Help2GridColumn.FieldName = "Help2Id"
        Me.Help2GridColumn.Name = "Help2GridColumn"
        Me.Help2GridColumn.Visible = True
        Me.Help2GridColumn.VisibleIndex = 5
        '
        'Help2RepositoryItemLookUpEdit
        '
        Me.Help2RepositoryItemLookUpEdit.AutoHeight = False
        Me.Help2RepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help2RepositoryItemLookUpEdit.Name = "Help2RepositoryItemLookUpEdit"
        Me.Help2RepositoryItemLookUpEdit.NullText = ""
        '
        'Help3GridColumn
        '
        Me.Help3GridColumn.Caption = "Ayuda 3"
        Me.Help3GridColumn.ColumnEdit = Me.Help3RepositoryItemLookUpEdit
        Me.Help3GridColumn.FieldName = "Help3Id"
        Me.Help3GridColumn.Name = "Help3GridColumn"
        Me.Help3GridColumn.Visible = True
        Me.Help3GridColumn.VisibleIndex = 6
        '
        'Help3RepositoryItemLookUpEdit
        '
        Me.Help3RepositoryItemLookUpEdit.AutoHeight = False
        Me.Help3RepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help3RepositoryItemLookUpEdit.Name = "Help3RepositoryItemLookUpEdit"
        Me.Help3RepositoryItemLookUpEdit.NullText = ""
        '
        'IsPublicGridColumn
        '
        Me.IsPublicGridColumn.Caption = "EsPublica"
        Me.IsPublicGridColumn.FieldName = "IsPublic"
        Me.IsPublicGridColumn.Name = "IsPublicGridColumn"
        Me.IsPublicGridColumn.Visible = True
        Me.IsPublicGridColumn.VisibleIndex = 7
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Calendar Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Calendar Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Calendar Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Calendar Search.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Calendar Information 2.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Symbol Configuration 2.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Search.png")
        '
        'ScheduleConfigRibbonPage
        '
        Me.ScheduleConfigRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.ExecuteRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.ScheduleConfigRibbonPage.Name = "ScheduleConfigRibbonPage"
        Me.ScheduleConfigRibbonPage.Text = "Configuracion de Agendas"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 9
        Me.AddBarButtonItem.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Mediante esta opción se podrá agregar un a configuración para la agenda."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Rallenia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 10
        Me.EditBarButtonItem.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Esta opcion permite modificar la configuración seleccionada."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Rallenia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 11
        Me.DeleteBarButtonItem.LargeImageIndex = 1
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Elimina la configuración seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Rallenia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'ExecuteRibbonPageGroup
        '
        Me.ExecuteRibbonPageGroup.ItemLinks.Add(Me.ExecuteScheduleBarButtonItem)
        Me.ExecuteRibbonPageGroup.ItemLinks.Add(Me.ActivityTypeBarButtonItem)
        Me.ExecuteRibbonPageGroup.ItemLinks.Add(Me.ScheduleProcessBarButtonItem)
        Me.ExecuteRibbonPageGroup.Name = "ExecuteRibbonPageGroup"
        Me.ExecuteRibbonPageGroup.Text = "Ejecutar"
        '
        'ExecuteScheduleBarButtonItem
        '
        Me.ExecuteScheduleBarButtonItem.Caption = "Ejecutar Agenda"
        Me.ExecuteScheduleBarButtonItem.Id = 8
        Me.ExecuteScheduleBarButtonItem.LargeImageIndex = 3
        Me.ExecuteScheduleBarButtonItem.Name = "ExecuteScheduleBarButtonItem"
        ToolTipTitleItem7.Text = "Ejecutar Agenda"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mediante esta opcion puede ver la agenda seleccionada."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ExecuteScheduleBarButtonItem.SuperTip = SuperToolTip4
        '
        'ActivityTypeBarButtonItem
        '
        Me.ActivityTypeBarButtonItem.Caption = "Tipos de Actividad"
        Me.ActivityTypeBarButtonItem.Id = 12
        Me.ActivityTypeBarButtonItem.LargeImageIndex = 4
        Me.ActivityTypeBarButtonItem.Name = "ActivityTypeBarButtonItem"
        ToolTipTitleItem9.Text = "Tipos de Actividad"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Modifique el catalogo de tipos de actividades de la agenda."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ActivityTypeBarButtonItem.SuperTip = SuperToolTip5
        '
        'ScheduleProcessBarButtonItem
        '
        Me.ScheduleProcessBarButtonItem.Caption = "Procesos"
        Me.ScheduleProcessBarButtonItem.Id = 15
        Me.ScheduleProcessBarButtonItem.LargeImageIndex = 7
        Me.ScheduleProcessBarButtonItem.Name = "ScheduleProcessBarButtonItem"
        ToolTipTitleItem11.Text = "Procesos"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Mediante este botón usted podrá agregar botones de procesos a la pantalla princip" & _
    "al del calendario de la agenda."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ScheduleProcessBarButtonItem.SuperTip = SuperToolTip6
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 13
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 9
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem13.Text = "Vista Preliminar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Muestra una vista previa a la impresion."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip7
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 14
        Me.ExportExcelBarButtonItem.LargeImageIndex = 8
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem15.Text = "Exportar a Excel"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip8
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 16
        Me.SearchBarButtonItem.LargeImageIndex = 10
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xSCC120010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xSCC120010"
        Me.Text = "CONFIGURACION DE AGENDAS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help1RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help2RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help3RepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SchedulesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SchedulesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ExecuteScheduleBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ScheduleConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExecuteRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CodeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Help1GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Help2GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Help1RepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Help2RepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ActivityTypeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents IsPublicGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Help3RepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Help3GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ScheduleProcessBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
