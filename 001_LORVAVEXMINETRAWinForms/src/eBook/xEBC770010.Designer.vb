Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC770010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC770010))
        Me.TaskListLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.IsSilenceModeCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.TasksPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.TasksGridPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.TasksGridControl = New DevExpress.XtraGrid.GridControl()
        Me.TasksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ItemDescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ItemTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ItemTypeRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ItemParamGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ItemIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TaskButtonsPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.DeleteTaskSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MoveDownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MoveUpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EditTaskSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.InputVariablesSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AddTaskSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.NewRowPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ExeParametersTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ItemParamButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.ItemTypeLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ItemTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ItemParamLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExeParametersLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DescriptionMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GeneralConfigLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TasksLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaskListLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskListLayoutControl.SuspendLayout()
        CType(Me.IsSilenceModeCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TasksPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TasksPanelControl.SuspendLayout()
        CType(Me.TasksGridPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TasksGridPanelControl.SuspendLayout()
        CType(Me.TasksGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TasksGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemTypeRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TaskButtonsPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaskButtonsPanelControl.SuspendLayout()
        CType(Me.NewRowPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NewRowPanelControl.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ExeParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemParamButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemParamLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExeParametersLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TasksLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TaskListLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 428)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'TaskListLayoutControl
        '
        Me.TaskListLayoutControl.Controls.Add(Me.IsSilenceModeCheckEdit)
        Me.TaskListLayoutControl.Controls.Add(Me.TasksPanelControl)
        Me.TaskListLayoutControl.Controls.Add(Me.DescriptionMemoEdit)
        Me.TaskListLayoutControl.Controls.Add(Me.NameTextEdit)
        Me.TaskListLayoutControl.Controls.Add(Me.CodeTextEdit)
        Me.TaskListLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskListLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.TaskListLayoutControl.Name = "TaskListLayoutControl"
        Me.TaskListLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.TaskListLayoutControl.Root = Me.LayoutControlGroup1
        Me.TaskListLayoutControl.Size = New System.Drawing.Size(788, 428)
        Me.TaskListLayoutControl.TabIndex = 0
        Me.TaskListLayoutControl.Text = "LayoutControl1"
        '
        'IsSilenceModeCheckEdit
        '
        Me.IsSilenceModeCheckEdit.Location = New System.Drawing.Point(396, 43)
        Me.IsSilenceModeCheckEdit.MenuManager = Me.RibbonControl
        Me.IsSilenceModeCheckEdit.Name = "IsSilenceModeCheckEdit"
        Me.IsSilenceModeCheckEdit.Properties.Caption = "Modo Silencioso"
        Me.IsSilenceModeCheckEdit.Size = New System.Drawing.Size(368, 19)
        Me.IsSilenceModeCheckEdit.StyleController = Me.TaskListLayoutControl
        ToolTipTitleItem1.Text = "Modo Silencioso"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica si la lista debe ejecutarse de forma silenciosa, es decir, no se despliegan" &
    " pantallas intermedias. La tarea se ejecuta de manera secuencial."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.IsSilenceModeCheckEdit.SuperTip = SuperToolTip1
        Me.IsSilenceModeCheckEdit.TabIndex = 8
        '
        'TasksPanelControl
        '
        Me.TasksPanelControl.Controls.Add(Me.TasksGridPanelControl)
        Me.TasksPanelControl.Controls.Add(Me.NewRowPanelControl)
        Me.TasksPanelControl.Location = New System.Drawing.Point(24, 202)
        Me.TasksPanelControl.Name = "TasksPanelControl"
        Me.TasksPanelControl.Size = New System.Drawing.Size(740, 202)
        Me.TasksPanelControl.TabIndex = 7
        '
        'TasksGridPanelControl
        '
        Me.TasksGridPanelControl.Controls.Add(Me.TasksGridControl)
        Me.TasksGridPanelControl.Controls.Add(Me.TaskButtonsPanelControl)
        Me.TasksGridPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TasksGridPanelControl.Location = New System.Drawing.Point(2, 70)
        Me.TasksGridPanelControl.Name = "TasksGridPanelControl"
        Me.TasksGridPanelControl.Size = New System.Drawing.Size(736, 130)
        Me.TasksGridPanelControl.TabIndex = 1
        '
        'TasksGridControl
        '
        Me.TasksGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TasksGridControl.Location = New System.Drawing.Point(2, 2)
        Me.TasksGridControl.MainView = Me.TasksGridView
        Me.TasksGridControl.MenuManager = Me.RibbonControl
        Me.TasksGridControl.Name = "TasksGridControl"
        Me.TasksGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ItemTypeRepositoryItemLookUpEdit})
        Me.TasksGridControl.Size = New System.Drawing.Size(672, 126)
        Me.TasksGridControl.TabIndex = 1
        Me.TasksGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TasksGridView})
        '
        'TasksGridView
        '
        Me.TasksGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ItemDescriptionGridColumn, Me.ItemTypeGridColumn, Me.ItemParamGridColumn, Me.ItemIdGridColumn})
        Me.TasksGridView.GridControl = Me.TasksGridControl
        Me.TasksGridView.Name = "TasksGridView"
        Me.TasksGridView.OptionsBehavior.Editable = False
        Me.TasksGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TasksGridView.OptionsView.ShowGroupPanel = False
        '
        'ItemDescriptionGridColumn
        '
        Me.ItemDescriptionGridColumn.Caption = "Descripcion"
        Me.ItemDescriptionGridColumn.FieldName = "ItemDescription"
        Me.ItemDescriptionGridColumn.Name = "ItemDescriptionGridColumn"
        Me.ItemDescriptionGridColumn.ToolTip = "Indica el nombre de la opción que ejecutará esta tarea."
        Me.ItemDescriptionGridColumn.Visible = True
        Me.ItemDescriptionGridColumn.VisibleIndex = 0
        '
        'ItemTypeGridColumn
        '
        Me.ItemTypeGridColumn.Caption = "Tipo de Tarea"
        Me.ItemTypeGridColumn.ColumnEdit = Me.ItemTypeRepositoryItemLookUpEdit
        Me.ItemTypeGridColumn.FieldName = "ItemTypeId"
        Me.ItemTypeGridColumn.Name = "ItemTypeGridColumn"
        Me.ItemTypeGridColumn.ToolTip = "Indica el tipo de tarea."
        Me.ItemTypeGridColumn.Visible = True
        Me.ItemTypeGridColumn.VisibleIndex = 1
        '
        'ItemTypeRepositoryItemLookUpEdit
        '
        Me.ItemTypeRepositoryItemLookUpEdit.AutoHeight = False
        Me.ItemTypeRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ItemTypeRepositoryItemLookUpEdit.Name = "ItemTypeRepositoryItemLookUpEdit"
        Me.ItemTypeRepositoryItemLookUpEdit.NullText = "[Indique el tipo de tarea]"
        '
        'ItemParamGridColumn
        '
        Me.ItemParamGridColumn.Caption = "Id Tarea"
        Me.ItemParamGridColumn.FieldName = "ItemParam"
        Me.ItemParamGridColumn.Name = "ItemParamGridColumn"
        Me.ItemParamGridColumn.ToolTip = "Indica el id de la opcion que ejecutará esta tarea"
        '
        'ItemIdGridColumn
        '
        Me.ItemIdGridColumn.Caption = "ItemId"
        Me.ItemIdGridColumn.FieldName = "ItemId"
        Me.ItemIdGridColumn.Name = "ItemIdGridColumn"
        Me.ItemIdGridColumn.ToolTip = "Indica la opción de menu que ejecuta esta opción"
        '
        'TaskButtonsPanelControl
        '
        Me.TaskButtonsPanelControl.Controls.Add(Me.DeleteTaskSimpleButton)
        Me.TaskButtonsPanelControl.Controls.Add(Me.MoveDownSimpleButton)
        Me.TaskButtonsPanelControl.Controls.Add(Me.MoveUpSimpleButton)
        Me.TaskButtonsPanelControl.Controls.Add(Me.EditTaskSimpleButton)
        Me.TaskButtonsPanelControl.Controls.Add(Me.InputVariablesSimpleButton)
        Me.TaskButtonsPanelControl.Controls.Add(Me.AddTaskSimpleButton)
        Me.TaskButtonsPanelControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.TaskButtonsPanelControl.Location = New System.Drawing.Point(674, 2)
        Me.TaskButtonsPanelControl.Name = "TaskButtonsPanelControl"
        Me.TaskButtonsPanelControl.Size = New System.Drawing.Size(60, 126)
        Me.TaskButtonsPanelControl.TabIndex = 0
        '
        'DeleteTaskSimpleButton
        '
        Me.DeleteTaskSimpleButton.Location = New System.Drawing.Point(6, 72)
        Me.DeleteTaskSimpleButton.Name = "DeleteTaskSimpleButton"
        Me.DeleteTaskSimpleButton.Size = New System.Drawing.Size(52, 23)
        Me.DeleteTaskSimpleButton.TabIndex = 5
        Me.DeleteTaskSimpleButton.Text = "Borrar"
        '
        'MoveDownSimpleButton
        '
        Me.MoveDownSimpleButton.Location = New System.Drawing.Point(6, 119)
        Me.MoveDownSimpleButton.Name = "MoveDownSimpleButton"
        Me.MoveDownSimpleButton.Size = New System.Drawing.Size(52, 23)
        Me.MoveDownSimpleButton.TabIndex = 4
        Me.MoveDownSimpleButton.Text = "Bajar"
        '
        'MoveUpSimpleButton
        '
        Me.MoveUpSimpleButton.Location = New System.Drawing.Point(6, 96)
        Me.MoveUpSimpleButton.Name = "MoveUpSimpleButton"
        Me.MoveUpSimpleButton.Size = New System.Drawing.Size(52, 23)
        Me.MoveUpSimpleButton.TabIndex = 3
        Me.MoveUpSimpleButton.Text = "Subir"
        '
        'EditTaskSimpleButton
        '
        Me.EditTaskSimpleButton.Location = New System.Drawing.Point(6, 49)
        Me.EditTaskSimpleButton.Name = "EditTaskSimpleButton"
        Me.EditTaskSimpleButton.Size = New System.Drawing.Size(52, 23)
        Me.EditTaskSimpleButton.TabIndex = 2
        Me.EditTaskSimpleButton.Text = "Editar"
        '
        'InputVariablesSimpleButton
        '
        Me.InputVariablesSimpleButton.Location = New System.Drawing.Point(6, 3)
        Me.InputVariablesSimpleButton.Name = "InputVariablesSimpleButton"
        Me.InputVariablesSimpleButton.Size = New System.Drawing.Size(52, 23)
        ToolTipTitleItem3.Text = "Variables de entrada"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifique las variables que desea que la tarea reciba como entrada antes de eje" &
    "cutarse."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.InputVariablesSimpleButton.SuperTip = SuperToolTip2
        Me.InputVariablesSimpleButton.TabIndex = 1
        Me.InputVariablesSimpleButton.Text = "Variables"
        '
        'AddTaskSimpleButton
        '
        Me.AddTaskSimpleButton.Location = New System.Drawing.Point(6, 26)
        Me.AddTaskSimpleButton.Name = "AddTaskSimpleButton"
        Me.AddTaskSimpleButton.Size = New System.Drawing.Size(52, 23)
        Me.AddTaskSimpleButton.TabIndex = 0
        Me.AddTaskSimpleButton.Text = "Agregar"
        '
        'NewRowPanelControl
        '
        Me.NewRowPanelControl.Controls.Add(Me.LayoutControl1)
        Me.NewRowPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.NewRowPanelControl.Controls.Add(Me.AcceptSimpleButton)
        Me.NewRowPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.NewRowPanelControl.Location = New System.Drawing.Point(2, 2)
        Me.NewRowPanelControl.Name = "NewRowPanelControl"
        Me.NewRowPanelControl.Size = New System.Drawing.Size(736, 68)
        Me.NewRowPanelControl.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ExeParametersTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ItemParamButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.ItemTypeLookUpEdit)
        Me.LayoutControl1.Location = New System.Drawing.Point(8, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(660, 74)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ExeParametersTextEdit
        '
        Me.ExeParametersTextEdit.Location = New System.Drawing.Point(95, 36)
        Me.ExeParametersTextEdit.MenuManager = Me.RibbonControl
        Me.ExeParametersTextEdit.Name = "ExeParametersTextEdit"
        Me.ExeParametersTextEdit.Properties.MaxLength = 500
        Me.ExeParametersTextEdit.Size = New System.Drawing.Size(553, 20)
        Me.ExeParametersTextEdit.StyleController = Me.LayoutControl1
        Me.ExeParametersTextEdit.TabIndex = 6
        '
        'ItemParamButtonEdit
        '
        Me.ItemParamButtonEdit.Location = New System.Drawing.Point(414, 12)
        Me.ItemParamButtonEdit.MenuManager = Me.RibbonControl
        Me.ItemParamButtonEdit.Name = "ItemParamButtonEdit"
        Me.ItemParamButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ItemParamButtonEdit.Size = New System.Drawing.Size(234, 20)
        Me.ItemParamButtonEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Tarea"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Dependiendo del tipo de tarea elegida, especifique la tarea específica que desea " &
    "ejecutar."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.ItemParamButtonEdit.SuperTip = SuperToolTip3
        Me.ItemParamButtonEdit.TabIndex = 5
        '
        'ItemTypeLookUpEdit
        '
        Me.ItemTypeLookUpEdit.Location = New System.Drawing.Point(95, 12)
        Me.ItemTypeLookUpEdit.MenuManager = Me.RibbonControl
        Me.ItemTypeLookUpEdit.Name = "ItemTypeLookUpEdit"
        Me.ItemTypeLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ItemTypeLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.ItemTypeLookUpEdit.Properties.NullText = "[Indique el tipo de tarea deseada]"
        Me.ItemTypeLookUpEdit.Size = New System.Drawing.Size(232, 20)
        Me.ItemTypeLookUpEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Tipo de Tarea"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifica el tipo de tarea que desea agregar."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ItemTypeLookUpEdit.SuperTip = SuperToolTip4
        Me.ItemTypeLookUpEdit.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ItemTypeLayoutControlItem, Me.ItemParamLayoutControlItem, Me.ExeParametersLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(660, 74)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'ItemTypeLayoutControlItem
        '
        Me.ItemTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ItemTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ItemTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ItemTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ItemTypeLayoutControlItem.Control = Me.ItemTypeLookUpEdit
        Me.ItemTypeLayoutControlItem.CustomizationFormText = "Tipo de Tarea:"
        Me.ItemTypeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ItemTypeLayoutControlItem.Name = "ItemTypeLayoutControlItem"
        Me.ItemTypeLayoutControlItem.Size = New System.Drawing.Size(319, 24)
        Me.ItemTypeLayoutControlItem.Text = "Tipo de Tarea:"
        Me.ItemTypeLayoutControlItem.TextSize = New System.Drawing.Size(80, 13)
        '
        'ItemParamLayoutControlItem
        '
        Me.ItemParamLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ItemParamLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ItemParamLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ItemParamLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ItemParamLayoutControlItem.Control = Me.ItemParamButtonEdit
        Me.ItemParamLayoutControlItem.CustomizationFormText = "Tarea:"
        Me.ItemParamLayoutControlItem.Location = New System.Drawing.Point(319, 0)
        Me.ItemParamLayoutControlItem.Name = "ItemParamLayoutControlItem"
        Me.ItemParamLayoutControlItem.Size = New System.Drawing.Size(321, 24)
        Me.ItemParamLayoutControlItem.Text = "Tarea:"
        Me.ItemParamLayoutControlItem.TextSize = New System.Drawing.Size(80, 13)
        '
        'ExeParametersLayoutControlItem
        '
        Me.ExeParametersLayoutControlItem.Control = Me.ExeParametersTextEdit
        Me.ExeParametersLayoutControlItem.CustomizationFormText = "Parámetros:"
        Me.ExeParametersLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ExeParametersLayoutControlItem.Name = "ExeParametersLayoutControlItem"
        Me.ExeParametersLayoutControlItem.Size = New System.Drawing.Size(640, 30)
        Me.ExeParametersLayoutControlItem.Text = "Parámetros:"
        Me.ExeParametersLayoutControlItem.TextSize = New System.Drawing.Size(80, 13)
        Me.ExeParametersLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.Location = New System.Drawing.Point(677, 26)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(54, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(677, 3)
        Me.AcceptSimpleButton.Name = "AcceptSimpleButton"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(54, 23)
        Me.AcceptSimpleButton.TabIndex = 0
        Me.AcceptSimpleButton.Text = "Aceptar"
        '
        'DescriptionMemoEdit
        '
        Me.DescriptionMemoEdit.Location = New System.Drawing.Point(85, 91)
        Me.DescriptionMemoEdit.MenuManager = Me.RibbonControl
        Me.DescriptionMemoEdit.Name = "DescriptionMemoEdit"
        Me.DescriptionMemoEdit.Properties.MaxLength = 500
        Me.DescriptionMemoEdit.Size = New System.Drawing.Size(679, 64)
        Me.DescriptionMemoEdit.StyleController = Me.TaskListLayoutControl
        ToolTipTitleItem9.Text = "Descripción"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indica la descripción de la lista de tareas."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.DescriptionMemoEdit.SuperTip = SuperToolTip5
        Me.DescriptionMemoEdit.TabIndex = 6
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(85, 67)
        Me.NameTextEdit.MenuManager = Me.RibbonControl
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.MaxLength = 50
        Me.NameTextEdit.Size = New System.Drawing.Size(679, 20)
        Me.NameTextEdit.StyleController = Me.TaskListLayoutControl
        ToolTipTitleItem11.Text = "Nombre"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Nombre de la lista de tareas"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.NameTextEdit.SuperTip = SuperToolTip6
        Me.NameTextEdit.TabIndex = 5
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(85, 43)
        Me.CodeTextEdit.MenuManager = Me.RibbonControl
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.MaxLength = 50
        Me.CodeTextEdit.Size = New System.Drawing.Size(307, 20)
        Me.CodeTextEdit.StyleController = Me.TaskListLayoutControl
        ToolTipTitleItem13.Text = "Clave"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indique la clave única de esta lista de tareas."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.CodeTextEdit.SuperTip = SuperToolTip7
        Me.CodeTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GeneralConfigLayoutControlGroup, Me.TasksLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(788, 428)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'GeneralConfigLayoutControlGroup
        '
        Me.GeneralConfigLayoutControlGroup.CustomizationFormText = "Datos Generales"
        Me.GeneralConfigLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CodeLayoutControlItem, Me.NameLayoutControlItem, Me.DescriptionLayoutControlItem, Me.LayoutControlItem2})
        Me.GeneralConfigLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.GeneralConfigLayoutControlGroup.Name = "GeneralConfigLayoutControlGroup"
        Me.GeneralConfigLayoutControlGroup.Size = New System.Drawing.Size(768, 159)
        Me.GeneralConfigLayoutControlGroup.Text = "Datos Generales"
        '
        'CodeLayoutControlItem
        '
        Me.CodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CodeLayoutControlItem.Control = Me.CodeTextEdit
        Me.CodeLayoutControlItem.CustomizationFormText = "Clave:"
        Me.CodeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.CodeLayoutControlItem.MaxSize = New System.Drawing.Size(0, 24)
        Me.CodeLayoutControlItem.MinSize = New System.Drawing.Size(154, 24)
        Me.CodeLayoutControlItem.Name = "CodeLayoutControlItem"
        Me.CodeLayoutControlItem.Size = New System.Drawing.Size(372, 24)
        Me.CodeLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.CodeLayoutControlItem.Text = "Clave:"
        Me.CodeLayoutControlItem.TextSize = New System.Drawing.Size(58, 13)
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.NameLayoutControlItem.Control = Me.NameTextEdit
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.NameLayoutControlItem.MaxSize = New System.Drawing.Size(0, 24)
        Me.NameLayoutControlItem.MinSize = New System.Drawing.Size(154, 24)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(744, 24)
        Me.NameLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(58, 13)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionMemoEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.DescriptionLayoutControlItem.MaxSize = New System.Drawing.Size(0, 68)
        Me.DescriptionLayoutControlItem.MinSize = New System.Drawing.Size(114, 68)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(744, 68)
        Me.DescriptionLayoutControlItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.DescriptionLayoutControlItem.Text = "Descripción:"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.IsSilenceModeCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(372, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(372, 24)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'TasksLayoutControlGroup
        '
        Me.TasksLayoutControlGroup.CustomizationFormText = "Tareas"
        Me.TasksLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.TasksLayoutControlGroup.Location = New System.Drawing.Point(0, 159)
        Me.TasksLayoutControlGroup.Name = "TasksLayoutControlGroup"
        Me.TasksLayoutControlGroup.Size = New System.Drawing.Size(768, 249)
        Me.TasksLayoutControlGroup.Text = "Tareas"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TasksPanelControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(744, 206)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 7
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem15.Text = "Guardar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Guarda la configuración actual de la lista de tareas"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip8
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        '
        'xEBC770010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 590)
        Me.Name = "xEBC770010"
        Me.Text = "CONFIGURACIÓN DE LISTAS DE TAREAS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaskListLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskListLayoutControl.ResumeLayout(False)
        CType(Me.IsSilenceModeCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TasksPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TasksPanelControl.ResumeLayout(False)
        CType(Me.TasksGridPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TasksGridPanelControl.ResumeLayout(False)
        CType(Me.TasksGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TasksGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemTypeRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaskButtonsPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaskButtonsPanelControl.ResumeLayout(False)
        CType(Me.NewRowPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NewRowPanelControl.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ExeParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemParamButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemParamLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExeParametersLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TasksLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TaskListLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TasksPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GeneralConfigLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NewRowPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TasksLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TasksGridPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TaskButtonsPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TasksGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TasksGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents IsSilenceModeCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AddTaskSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ItemTypeLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ItemTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemParamButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ItemParamLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemDescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ItemTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ItemTypeRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ItemParamGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents InputVariablesSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ItemIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MoveDownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MoveUpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EditTaskSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DeleteTaskSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ExeParametersTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ExeParametersLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
