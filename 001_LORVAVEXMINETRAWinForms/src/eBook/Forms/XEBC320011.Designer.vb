Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC320011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode3 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC320011))
        Me.pnlPaso4 = New System.Windows.Forms.Panel()
        Me.lblFiltros = New System.Windows.Forms.Label()
        Me.grpAreaTrabajo = New DevExpress.XtraEditors.GroupControl()
        Me.ConfigurationGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ConfigurationGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LevelGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NivelRepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.HeaderGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DeptoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DeptoRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Oper1GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Oper1RepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PrintRowGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PrintRowRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.C100GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.C100RepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.VariableGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.nVarRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.AnexoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AnexoRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RenglonGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CuentaContableGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New DevExpress.XtraEditors.GroupControl()
        Me.chkAllowCeros = New System.Windows.Forms.CheckBox()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lsbCamposReservados = New System.Windows.Forms.ListBox()
        Me.lstCamposReservados = New System.Windows.Forms.ListBox()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExportaExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UploadExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditarCamposCrystalBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPaso4.SuspendLayout()
        CType(Me.grpAreaTrabajo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAreaTrabajo.SuspendLayout()
        CType(Me.ConfigurationGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigurationGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NivelRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeptoRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Oper1RepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintRowRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C100RepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nVarRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnexoRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.ExportaExcelBarButtonItem, Me.UploadExcelBarButtonItem, Me.EditarCamposCrystalBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlPaso4)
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
        'pnlPaso4
        '
        Me.pnlPaso4.Controls.Add(Me.lblFiltros)
        Me.pnlPaso4.Controls.Add(Me.grpAreaTrabajo)
        Me.pnlPaso4.Controls.Add(Me.Label7)
        Me.pnlPaso4.Controls.Add(Me.GroupBox8)
        Me.pnlPaso4.Controls.Add(Me.lstCamposReservados)
        Me.pnlPaso4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPaso4.Location = New System.Drawing.Point(0, 0)
        Me.pnlPaso4.Name = "pnlPaso4"
        Me.pnlPaso4.Size = New System.Drawing.Size(782, 417)
        Me.pnlPaso4.TabIndex = 60
        '
        'lblFiltros
        '
        Me.lblFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFiltros.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFiltros.Location = New System.Drawing.Point(5, 0)
        Me.lblFiltros.Name = "lblFiltros"
        Me.lblFiltros.Size = New System.Drawing.Size(766, 24)
        Me.lblFiltros.TabIndex = 67
        Me.lblFiltros.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAreaTrabajo.Controls.Add(Me.ConfigurationGridControl)
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(3, 27)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(782, 307)
        Me.grpAreaTrabajo.TabIndex = 66
        '
        'ConfigurationGridControl
        '
        Me.ConfigurationGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode3.RelationName = "Level1"
        Me.ConfigurationGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode3})
        Me.ConfigurationGridControl.Location = New System.Drawing.Point(2, 21)
        Me.ConfigurationGridControl.MainView = Me.ConfigurationGridView
        Me.ConfigurationGridControl.MenuManager = Me.RibbonControl
        Me.ConfigurationGridControl.Name = "ConfigurationGridControl"
        Me.ConfigurationGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.NivelRepositoryItemButtonEdit, Me.DeptoRepositoryItemTextEdit, Me.Oper1RepositoryItemButtonEdit, Me.PrintRowRepositoryItemCheckEdit, Me.C100RepositoryItemButtonEdit, Me.nVarRepositoryItemTextEdit, Me.AnexoRepositoryItemTextEdit})
        Me.ConfigurationGridControl.Size = New System.Drawing.Size(778, 284)
        Me.ConfigurationGridControl.TabIndex = 0
        Me.ConfigurationGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ConfigurationGridView})
        '
        'ConfigurationGridView
        '
        Me.ConfigurationGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.LevelGridColumn, Me.HeaderGridColumn, Me.DeptoGridColumn, Me.Oper1GridColumn, Me.PrintRowGridColumn, Me.C100GridColumn, Me.VariableGridColumn, Me.AnexoGridColumn, Me.RenglonGridColumn, Me.CuentaContableGridColumn})
        Me.ConfigurationGridView.GridControl = Me.ConfigurationGridControl
        Me.ConfigurationGridView.Name = "ConfigurationGridView"
        Me.ConfigurationGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.ConfigurationGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.ConfigurationGridView.OptionsView.ColumnAutoWidth = False
        Me.ConfigurationGridView.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.ConfigurationGridView.OptionsView.ShowFooter = True
        Me.ConfigurationGridView.OptionsView.ShowGroupPanel = False
        '
        'LevelGridColumn
        '
        Me.LevelGridColumn.Caption = "Nivel de Agrupación"
        Me.LevelGridColumn.ColumnEdit = Me.NivelRepositoryItemButtonEdit
        Me.LevelGridColumn.FieldName = "CNIVELD"
        Me.LevelGridColumn.Name = "LevelGridColumn"
        Me.LevelGridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.LevelGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.LevelGridColumn.OptionsColumn.AllowMove = False
        Me.LevelGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.LevelGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.LevelGridColumn.OptionsFilter.AllowFilter = False
        Me.LevelGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "CNIVELD", "Registros: {0}")})
        Me.LevelGridColumn.Visible = True
        Me.LevelGridColumn.VisibleIndex = 1
        Me.LevelGridColumn.Width = 300
        '
        'NivelRepositoryItemButtonEdit
        '
        Me.NivelRepositoryItemButtonEdit.AutoHeight = False
        Me.NivelRepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NivelRepositoryItemButtonEdit.MaxLength = 300
        Me.NivelRepositoryItemButtonEdit.Name = "NivelRepositoryItemButtonEdit"
        '
        'HeaderGridColumn
        '
        Me.HeaderGridColumn.Caption = "Encabezado"
        Me.HeaderGridColumn.FieldName = "ENCABEZADO"
        Me.HeaderGridColumn.Name = "HeaderGridColumn"
        Me.HeaderGridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.HeaderGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.HeaderGridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.HeaderGridColumn.OptionsColumn.AllowMove = False
        Me.HeaderGridColumn.OptionsColumn.AllowShowHide = False
        Me.HeaderGridColumn.OptionsColumn.AllowSize = False
        Me.HeaderGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.HeaderGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.HeaderGridColumn.OptionsFilter.AllowFilter = False
        Me.HeaderGridColumn.Visible = True
        Me.HeaderGridColumn.VisibleIndex = 2
        Me.HeaderGridColumn.Width = 200
        '
        'DeptoGridColumn
        '
        Me.DeptoGridColumn.Caption = "Departamento"
        Me.DeptoGridColumn.ColumnEdit = Me.DeptoRepositoryItemTextEdit
        Me.DeptoGridColumn.FieldName = "DEPARTAMENTO"
        Me.DeptoGridColumn.Name = "DeptoGridColumn"
        Me.DeptoGridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.DeptoGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.DeptoGridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.DeptoGridColumn.OptionsColumn.AllowMove = False
        Me.DeptoGridColumn.OptionsColumn.AllowShowHide = False
        Me.DeptoGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.DeptoGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.DeptoGridColumn.OptionsFilter.AllowFilter = False
        Me.DeptoGridColumn.Visible = True
        Me.DeptoGridColumn.VisibleIndex = 3
        Me.DeptoGridColumn.Width = 100
        '
        'DeptoRepositoryItemTextEdit
        '
        Me.DeptoRepositoryItemTextEdit.AutoHeight = False
        Me.DeptoRepositoryItemTextEdit.MaxLength = 50
        Me.DeptoRepositoryItemTextEdit.Name = "DeptoRepositoryItemTextEdit"
        '
        'Oper1GridColumn
        '
        Me.Oper1GridColumn.Caption = "Operador"
        Me.Oper1GridColumn.ColumnEdit = Me.Oper1RepositoryItemButtonEdit
        Me.Oper1GridColumn.FieldName = "OPER1"
        Me.Oper1GridColumn.Name = "Oper1GridColumn"
        Me.Oper1GridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oper1GridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.Oper1GridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oper1GridColumn.OptionsColumn.AllowMove = False
        Me.Oper1GridColumn.OptionsColumn.AllowShowHide = False
        Me.Oper1GridColumn.OptionsColumn.AllowSize = False
        Me.Oper1GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Oper1GridColumn.OptionsFilter.AllowAutoFilter = False
        Me.Oper1GridColumn.OptionsFilter.AllowFilter = False
        Me.Oper1GridColumn.Visible = True
        Me.Oper1GridColumn.VisibleIndex = 4
        Me.Oper1GridColumn.Width = 70
        '
        'Oper1RepositoryItemButtonEdit
        '
        Me.Oper1RepositoryItemButtonEdit.AutoHeight = False
        Me.Oper1RepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Oper1RepositoryItemButtonEdit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Oper1RepositoryItemButtonEdit.MaxLength = 1
        Me.Oper1RepositoryItemButtonEdit.Name = "Oper1RepositoryItemButtonEdit"
        '
        'PrintRowGridColumn
        '
        Me.PrintRowGridColumn.Caption = "¿Imprimir?"
        Me.PrintRowGridColumn.ColumnEdit = Me.PrintRowRepositoryItemCheckEdit
        Me.PrintRowGridColumn.FieldName = "PRINT_ROW"
        Me.PrintRowGridColumn.Name = "PrintRowGridColumn"
        Me.PrintRowGridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintRowGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.PrintRowGridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintRowGridColumn.OptionsColumn.AllowMove = False
        Me.PrintRowGridColumn.OptionsColumn.AllowShowHide = False
        Me.PrintRowGridColumn.OptionsColumn.AllowSize = False
        Me.PrintRowGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintRowGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.PrintRowGridColumn.OptionsFilter.AllowFilter = False
        Me.PrintRowGridColumn.Visible = True
        Me.PrintRowGridColumn.VisibleIndex = 5
        Me.PrintRowGridColumn.Width = 70
        '
        'PrintRowRepositoryItemCheckEdit
        '
        Me.PrintRowRepositoryItemCheckEdit.AutoHeight = False
        Me.PrintRowRepositoryItemCheckEdit.Name = "PrintRowRepositoryItemCheckEdit"
        '
        'C100GridColumn
        '
        Me.C100GridColumn.Caption = "Nivel de Agrupación Porcentaje"
        Me.C100GridColumn.ColumnEdit = Me.C100RepositoryItemButtonEdit
        Me.C100GridColumn.FieldName = "C100"
        Me.C100GridColumn.Name = "C100GridColumn"
        Me.C100GridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.C100GridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.C100GridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.C100GridColumn.OptionsColumn.AllowMove = False
        Me.C100GridColumn.OptionsColumn.AllowShowHide = False
        Me.C100GridColumn.OptionsColumn.AllowSize = False
        Me.C100GridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.C100GridColumn.OptionsFilter.AllowAutoFilter = False
        Me.C100GridColumn.OptionsFilter.AllowFilter = False
        Me.C100GridColumn.Visible = True
        Me.C100GridColumn.VisibleIndex = 6
        Me.C100GridColumn.Width = 300
        '
        'C100RepositoryItemButtonEdit
        '
        Me.C100RepositoryItemButtonEdit.AutoHeight = False
        Me.C100RepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.C100RepositoryItemButtonEdit.MaxLength = 300
        Me.C100RepositoryItemButtonEdit.Name = "C100RepositoryItemButtonEdit"
        '
        'VariableGridColumn
        '
        Me.VariableGridColumn.Caption = "Variable"
        Me.VariableGridColumn.ColumnEdit = Me.nVarRepositoryItemTextEdit
        Me.VariableGridColumn.FieldName = "NVAR"
        Me.VariableGridColumn.Name = "VariableGridColumn"
        Me.VariableGridColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.VariableGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.VariableGridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.VariableGridColumn.OptionsColumn.AllowMove = False
        Me.VariableGridColumn.OptionsColumn.AllowShowHide = False
        Me.VariableGridColumn.OptionsColumn.AllowSize = False
        Me.VariableGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.VariableGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.VariableGridColumn.OptionsFilter.AllowFilter = False
        Me.VariableGridColumn.Visible = True
        Me.VariableGridColumn.VisibleIndex = 7
        Me.VariableGridColumn.Width = 60
        '
        'nVarRepositoryItemTextEdit
        '
        Me.nVarRepositoryItemTextEdit.AutoHeight = False
        Me.nVarRepositoryItemTextEdit.MaxLength = 3
        Me.nVarRepositoryItemTextEdit.Name = "nVarRepositoryItemTextEdit"
        '
        'AnexoGridColumn
        '
        Me.AnexoGridColumn.Caption = "Anexo"
        Me.AnexoGridColumn.ColumnEdit = Me.AnexoRepositoryItemTextEdit
        Me.AnexoGridColumn.FieldName = "ANEXO"
        Me.AnexoGridColumn.Name = "AnexoGridColumn"
        Me.AnexoGridColumn.OptionsColumn.AllowIncrementalSearch = False
        Me.AnexoGridColumn.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.AnexoGridColumn.OptionsColumn.AllowMove = False
        Me.AnexoGridColumn.OptionsColumn.AllowShowHide = False
        Me.AnexoGridColumn.OptionsColumn.AllowSize = False
        Me.AnexoGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.AnexoGridColumn.OptionsFilter.AllowAutoFilter = False
        Me.AnexoGridColumn.OptionsFilter.AllowFilter = False
        Me.AnexoGridColumn.Visible = True
        Me.AnexoGridColumn.VisibleIndex = 8
        Me.AnexoGridColumn.Width = 100
        '
        'AnexoRepositoryItemTextEdit
        '
        Me.AnexoRepositoryItemTextEdit.AutoHeight = False
        Me.AnexoRepositoryItemTextEdit.MaxLength = 49
        Me.AnexoRepositoryItemTextEdit.Name = "AnexoRepositoryItemTextEdit"
        '
        'RenglonGridColumn
        '
        Me.RenglonGridColumn.AppearanceCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RenglonGridColumn.AppearanceCell.Options.UseBackColor = True
        Me.RenglonGridColumn.Caption = "Renglon"
        Me.RenglonGridColumn.FieldName = "RENGLON"
        Me.RenglonGridColumn.Name = "RenglonGridColumn"
        Me.RenglonGridColumn.OptionsColumn.AllowEdit = False
        Me.RenglonGridColumn.OptionsColumn.AllowFocus = False
        Me.RenglonGridColumn.OptionsColumn.ReadOnly = True
        Me.RenglonGridColumn.Visible = True
        Me.RenglonGridColumn.VisibleIndex = 0
        Me.RenglonGridColumn.Width = 50
        '
        'CuentaContableGridColumn
        '
        Me.CuentaContableGridColumn.Caption = "CuentaContable"
        Me.CuentaContableGridColumn.FieldName = "CUENTACONTABLE"
        Me.CuentaContableGridColumn.Name = "CuentaContableGridColumn"
        Me.CuentaContableGridColumn.Visible = True
        Me.CuentaContableGridColumn.VisibleIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 18)
        Me.Label7.TabIndex = 46
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.chkAllowCeros)
        Me.GroupBox8.Controls.Add(Me.lblRegistros)
        Me.GroupBox8.Controls.Add(Me.ProgressBar1)
        Me.GroupBox8.Controls.Add(Me.lsbCamposReservados)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 340)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(782, 77)
        Me.GroupBox8.TabIndex = 43
        '
        'chkAllowCeros
        '
        Me.chkAllowCeros.Checked = True
        Me.chkAllowCeros.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllowCeros.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllowCeros.Location = New System.Drawing.Point(8, 31)
        Me.chkAllowCeros.Name = "chkAllowCeros"
        Me.chkAllowCeros.Size = New System.Drawing.Size(104, 24)
        Me.chkAllowCeros.TabIndex = 74
        Me.chkAllowCeros.Text = "Mostrar Ceros"
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.ForeColor = System.Drawing.Color.Navy
        Me.lblRegistros.Location = New System.Drawing.Point(248, 61)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(254, 16)
        Me.lblRegistros.TabIndex = 73
        Me.lblRegistros.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblRegistros.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(232, 39)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(248, 16)
        Me.ProgressBar1.TabIndex = 70
        Me.ProgressBar1.Visible = False
        '
        'lsbCamposReservados
        '
        Me.lsbCamposReservados.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
        Me.lsbCamposReservados.Location = New System.Drawing.Point(8, 32)
        Me.lsbCamposReservados.Name = "lsbCamposReservados"
        Me.lsbCamposReservados.Size = New System.Drawing.Size(56, 17)
        Me.lsbCamposReservados.TabIndex = 68
        Me.lsbCamposReservados.Visible = False
        '
        'lstCamposReservados
        '
        Me.lstCamposReservados.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
        Me.lstCamposReservados.Location = New System.Drawing.Point(8, 440)
        Me.lstCamposReservados.Name = "lstCamposReservados"
        Me.lstCamposReservados.Size = New System.Drawing.Size(56, 17)
        Me.lstCamposReservados.TabIndex = 56
        Me.lstCamposReservados.Visible = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.ToolsRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Herramientas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportaExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.UploadExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.EditarCamposCrystalBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'ExportaExcelBarButtonItem
        '
        Me.ExportaExcelBarButtonItem.Caption = "Descargar a Excel"
        Me.ExportaExcelBarButtonItem.Id = 9
        Me.ExportaExcelBarButtonItem.LargeImageIndex = 2
        Me.ExportaExcelBarButtonItem.Name = "ExportaExcelBarButtonItem"
        ToolTipTitleItem1.Text = "Descargar a Excel"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Descarga la configuración del tablero a una hoja de excel que le permita editarlo" &
    " para poder volverlo a subir desde Excel."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ExportaExcelBarButtonItem.SuperTip = SuperToolTip1
        '
        'UploadExcelBarButtonItem
        '
        Me.UploadExcelBarButtonItem.Caption = "Subir desde Excel"
        Me.UploadExcelBarButtonItem.Enabled = False
        Me.UploadExcelBarButtonItem.Id = 10
        Me.UploadExcelBarButtonItem.LargeImageIndex = 3
        Me.UploadExcelBarButtonItem.Name = "UploadExcelBarButtonItem"
        ToolTipTitleItem3.Text = "Subir desde Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Una vez que se ha editado una hoja de Excel puede subirla para poder guardar esa" &
    " configuración."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.UploadExcelBarButtonItem.SuperTip = SuperToolTip2
        '
        'EditarCamposCrystalBarButtonItem
        '
        Me.EditarCamposCrystalBarButtonItem.Caption = "Editar Campos Crystal"
        Me.EditarCamposCrystalBarButtonItem.Id = 11
        Me.EditarCamposCrystalBarButtonItem.LargeImageIndex = 4
        Me.EditarCamposCrystalBarButtonItem.Name = "EditarCamposCrystalBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "DownArrow.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "UpArrow.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Clipboard Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Clipboard Edit.png")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'xEBC320011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC320011"
        Me.Text = "Configuracion del Tablero"
        Me.UrlDocumentation = "http://www.docs.example/Extranet/FindDocumentation.aspx?MN=Minetra&FN=eBookGene" &
    "ralRibbonForm"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaso4.ResumeLayout(False)
        Me.pnlPaso4.PerformLayout()
        CType(Me.grpAreaTrabajo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAreaTrabajo.ResumeLayout(False)
        CType(Me.ConfigurationGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigurationGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NivelRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeptoRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Oper1RepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintRowRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C100RepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nVarRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnexoRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pnlPaso4 As System.Windows.Forms.Panel
    Friend WithEvents lblFiltros As System.Windows.Forms.Label
    Friend WithEvents grpAreaTrabajo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkAllowCeros As System.Windows.Forms.CheckBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lsbCamposReservados As System.Windows.Forms.ListBox
    Friend WithEvents lstCamposReservados As System.Windows.Forms.ListBox
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents dgConfiguracion As Controls.DataGridCustom2_
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ConfigurationGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ConfigurationGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LevelGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NivelRepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents HeaderGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DeptoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DeptoRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Oper1GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Oper1RepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PrintRowGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PrintRowRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents C100GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents C100RepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents VariableGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nVarRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents AnexoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AnexoRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ExportaExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UploadExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RenglonGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditarCamposCrystalBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CuentaContableGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
End Class
End Namespace
