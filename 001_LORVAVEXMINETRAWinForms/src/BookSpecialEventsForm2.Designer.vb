<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookSpecialEventsForm2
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
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookSpecialEventsForm2))
        Me.ParentPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.MainEditingPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.DetailGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DetailGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.EventTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.DelegateNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MainDetailToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.EditControlPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.OutParametersButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.InParametersButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.EventTypeLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.SpecialFunctionLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.SpecialFunctionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.EventTypeLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.HeaderEditorToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAccept = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParentPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParentPanelControl.SuspendLayout()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainEditingPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainEditingPanelControl.SuspendLayout()
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainDetailToolStrip.SuspendLayout()
        CType(Me.EditControlPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditControlPanelControl.SuspendLayout()
        CType(Me.OutParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpecialFunctionLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderEditorToolStrip.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainEditingPanelControl)
        Me.ClientPanel.Controls.Add(Me.ParentPanelControl)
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
        'ParentPanelControl
        '
        Me.ParentPanelControl.Controls.Add(Me.DescriptionTextEdit)
        Me.ParentPanelControl.Controls.Add(Me.DescriptionLabelControl)
        Me.ParentPanelControl.Controls.Add(Me.NameTextEdit)
        Me.ParentPanelControl.Controls.Add(Me.NameLabelControl)
        Me.ParentPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ParentPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.ParentPanelControl.Name = "ParentPanelControl"
        Me.ParentPanelControl.Size = New System.Drawing.Size(782, 100)
        Me.ParentPanelControl.TabIndex = 0
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(371, 40)
        Me.DescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.ReadOnly = True
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(346, 20)
        ToolTipTitleItem1.Text = "Descripcion del book."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Muestra la descripcion actual de este book. En esta pantalla este campo es no edi" &
    "table."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.DescriptionTextEdit.SuperTip = SuperToolTip1
        Me.DescriptionTextEdit.TabIndex = 11
        '
        'DescriptionLabelControl
        '
        Me.DescriptionLabelControl.Location = New System.Drawing.Point(307, 43)
        Me.DescriptionLabelControl.Name = "DescriptionLabelControl"
        Me.DescriptionLabelControl.Size = New System.Drawing.Size(58, 13)
        Me.DescriptionLabelControl.TabIndex = 10
        Me.DescriptionLabelControl.Text = "Descripcion:"
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(112, 40)
        Me.NameTextEdit.MenuManager = Me.RibbonControl
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.ReadOnly = True
        Me.NameTextEdit.Size = New System.Drawing.Size(160, 20)
        ToolTipTitleItem3.Text = "Nombre del book"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem5)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.NameTextEdit.SuperTip = SuperToolTip2
        Me.NameTextEdit.TabIndex = 9
        '
        'NameLabelControl
        '
        Me.NameLabelControl.Location = New System.Drawing.Point(65, 43)
        Me.NameLabelControl.Name = "NameLabelControl"
        Me.NameLabelControl.Size = New System.Drawing.Size(41, 13)
        Me.NameLabelControl.TabIndex = 8
        Me.NameLabelControl.Text = "Nombre:"
        '
        'MainEditingPanelControl
        '
        Me.MainEditingPanelControl.Controls.Add(Me.DetailGridControl)
        Me.MainEditingPanelControl.Controls.Add(Me.MainDetailToolStrip)
        Me.MainEditingPanelControl.Controls.Add(Me.SplitterControl1)
        Me.MainEditingPanelControl.Controls.Add(Me.EditControlPanelControl)
        Me.MainEditingPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainEditingPanelControl.Location = New System.Drawing.Point(0, 100)
        Me.MainEditingPanelControl.Name = "MainEditingPanelControl"
        Me.MainEditingPanelControl.Size = New System.Drawing.Size(782, 304)
        Me.MainEditingPanelControl.TabIndex = 1
        '
        'DetailGridControl
        '
        Me.DetailGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailGridControl.Location = New System.Drawing.Point(2, 2)
        Me.DetailGridControl.MainView = Me.DetailGridView
        Me.DetailGridControl.MenuManager = Me.RibbonControl
        Me.DetailGridControl.Name = "DetailGridControl"
        Me.DetailGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1})
        Me.DetailGridControl.Size = New System.Drawing.Size(749, 101)
        Me.DetailGridControl.TabIndex = 3
        Me.DetailGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DetailGridView})
        '
        'DetailGridView
        '
        Me.DetailGridView.ActiveFilterEnabled = False
        Me.DetailGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.EventTypeGridColumn, Me.DelegateNameGridColumn})
        Me.DetailGridView.GridControl = Me.DetailGridControl
        Me.DetailGridView.Name = "DetailGridView"
        Me.DetailGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DetailGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DetailGridView.OptionsBehavior.Editable = False
        Me.DetailGridView.OptionsCustomization.AllowFilter = False
        Me.DetailGridView.OptionsCustomization.AllowGroup = False
        Me.DetailGridView.OptionsCustomization.AllowSort = False
        Me.DetailGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.DetailGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.DetailGridView.OptionsView.ShowGroupPanel = False
        '
        'EventTypeGridColumn
        '
        Me.EventTypeGridColumn.Caption = "Tipo de Evento"
        Me.EventTypeGridColumn.ColumnEdit = Me.RepositoryItemLookUpEdit1
        Me.EventTypeGridColumn.FieldName = "EventTypeId"
        Me.EventTypeGridColumn.Name = "EventTypeGridColumn"
        Me.EventTypeGridColumn.Visible = True
        Me.EventTypeGridColumn.VisibleIndex = 0
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AllowFocused = False
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DisplayMember = "Event"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.ValueMember = "Id"
        '
        'DelegateNameGridColumn
        '
        Me.DelegateNameGridColumn.Caption = "Nombre de la funcion"
        Me.DelegateNameGridColumn.FieldName = "xBookDelegateName"
        Me.DelegateNameGridColumn.Name = "DelegateNameGridColumn"
        Me.DelegateNameGridColumn.Visible = True
        Me.DelegateNameGridColumn.VisibleIndex = 1
        '
        'MainDetailToolStrip
        '
        Me.MainDetailToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.MainDetailToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainDetailToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MainDetailToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbDelete})
        Me.MainDetailToolStrip.Location = New System.Drawing.Point(751, 2)
        Me.MainDetailToolStrip.Name = "MainDetailToolStrip"
        Me.MainDetailToolStrip.Size = New System.Drawing.Size(29, 101)
        Me.MainDetailToolStrip.TabIndex = 2
        Me.MainDetailToolStrip.Text = "ToolStrip1"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(29, 28)
        Me.tsbAdd.Text = "Agregar"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = CType(resources.GetObject("tsbEdit.Image"), System.Drawing.Image)
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(29, 28)
        Me.tsbEdit.Text = "Editar"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "Borrar"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(2, 103)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(778, 5)
        Me.SplitterControl1.TabIndex = 1
        Me.SplitterControl1.TabStop = False
        '
        'EditControlPanelControl
        '
        Me.EditControlPanelControl.Controls.Add(Me.LabelControl2)
        Me.EditControlPanelControl.Controls.Add(Me.LabelControl1)
        Me.EditControlPanelControl.Controls.Add(Me.OutParametersButtonEdit)
        Me.EditControlPanelControl.Controls.Add(Me.InParametersButtonEdit)
        Me.EditControlPanelControl.Controls.Add(Me.EventTypeLookUpEdit)
        Me.EditControlPanelControl.Controls.Add(Me.SpecialFunctionLookUpEdit)
        Me.EditControlPanelControl.Controls.Add(Me.SpecialFunctionLabelControl)
        Me.EditControlPanelControl.Controls.Add(Me.EventTypeLabelControl)
        Me.EditControlPanelControl.Controls.Add(Me.HeaderEditorToolStrip)
        Me.EditControlPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.EditControlPanelControl.Location = New System.Drawing.Point(2, 108)
        Me.EditControlPanelControl.Name = "EditControlPanelControl"
        Me.EditControlPanelControl.Size = New System.Drawing.Size(778, 194)
        Me.EditControlPanelControl.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(336, 64)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl2.TabIndex = 10
        Me.LabelControl2.Text = "Parametros de salida:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(13, 64)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(115, 13)
        Me.LabelControl1.TabIndex = 9
        Me.LabelControl1.Text = "Parametros de entrada:"
        '
        'OutParametersButtonEdit
        '
        Me.OutParametersButtonEdit.Location = New System.Drawing.Point(446, 61)
        Me.OutParametersButtonEdit.MenuManager = Me.RibbonControl
        Me.OutParametersButtonEdit.Name = "OutParametersButtonEdit"
        Me.OutParametersButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.OutParametersButtonEdit.Size = New System.Drawing.Size(136, 20)
        Me.OutParametersButtonEdit.TabIndex = 8
        '
        'InParametersButtonEdit
        '
        Me.InParametersButtonEdit.Location = New System.Drawing.Point(134, 61)
        Me.InParametersButtonEdit.MenuManager = Me.RibbonControl
        Me.InParametersButtonEdit.Name = "InParametersButtonEdit"
        Me.InParametersButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.InParametersButtonEdit.Size = New System.Drawing.Size(136, 20)
        Me.InParametersButtonEdit.TabIndex = 7
        '
        'EventTypeLookUpEdit
        '
        Me.EventTypeLookUpEdit.Location = New System.Drawing.Point(134, 34)
        Me.EventTypeLookUpEdit.MenuManager = Me.RibbonControl
        Me.EventTypeLookUpEdit.Name = "EventTypeLookUpEdit"
        Me.EventTypeLookUpEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.EventTypeLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EventTypeLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Event", "Evento a Ejecutar")})
        Me.EventTypeLookUpEdit.Properties.NullText = "Selecciona el evento"
        Me.EventTypeLookUpEdit.Size = New System.Drawing.Size(137, 20)
        ToolTipTitleItem5.Text = "Tipo de evento a disparar."
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = resources.GetString("ToolTipItem9.Text")
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem10)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.EventTypeLookUpEdit.SuperTip = SuperToolTip3
        Me.EventTypeLookUpEdit.TabIndex = 6
        '
        'SpecialFunctionLookUpEdit
        '
        Me.SpecialFunctionLookUpEdit.Location = New System.Drawing.Point(446, 34)
        Me.SpecialFunctionLookUpEdit.MenuManager = Me.RibbonControl
        Me.SpecialFunctionLookUpEdit.Name = "SpecialFunctionLookUpEdit"
        Me.SpecialFunctionLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
        Me.SpecialFunctionLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpecialFunctionLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", "Id", 20, DevExpress.Utils.FormatType.Numeric, "", True, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripción")})
        Me.SpecialFunctionLookUpEdit.Properties.NullText = "Selecciona una función"
        Me.SpecialFunctionLookUpEdit.Properties.PopupWidth = 400
        Me.SpecialFunctionLookUpEdit.Size = New System.Drawing.Size(137, 20)
        ToolTipTitleItem7.Text = "Funcion Especial"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Mediante este campo usted debe seleccionar la funcion especial que se ejecutara c" &
    "uando el evento seleccionado sea disparado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem8)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.SpecialFunctionLookUpEdit.SuperTip = SuperToolTip4
        Me.SpecialFunctionLookUpEdit.TabIndex = 5
        '
        'SpecialFunctionLabelControl
        '
        Me.SpecialFunctionLabelControl.Location = New System.Drawing.Point(358, 37)
        Me.SpecialFunctionLabelControl.Name = "SpecialFunctionLabelControl"
        Me.SpecialFunctionLabelControl.Size = New System.Drawing.Size(82, 13)
        Me.SpecialFunctionLabelControl.TabIndex = 4
        Me.SpecialFunctionLabelControl.Text = "Función especial:"
        '
        'EventTypeLabelControl
        '
        Me.EventTypeLabelControl.Location = New System.Drawing.Point(38, 37)
        Me.EventTypeLabelControl.Name = "EventTypeLabelControl"
        Me.EventTypeLabelControl.Size = New System.Drawing.Size(90, 13)
        Me.EventTypeLabelControl.TabIndex = 2
        Me.EventTypeLabelControl.Text = "Evento a ejecutar:"
        '
        'HeaderEditorToolStrip
        '
        Me.HeaderEditorToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.HeaderEditorToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderEditorToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.HeaderEditorToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAccept, Me.tsbCancel})
        Me.HeaderEditorToolStrip.Location = New System.Drawing.Point(744, 2)
        Me.HeaderEditorToolStrip.Name = "HeaderEditorToolStrip"
        Me.HeaderEditorToolStrip.Size = New System.Drawing.Size(32, 190)
        Me.HeaderEditorToolStrip.TabIndex = 1
        Me.HeaderEditorToolStrip.Text = "ToolStrip1"
        '
        'tsbAccept
        '
        Me.tsbAccept.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAccept.Image = CType(resources.GetObject("tsbAccept.Image"), System.Drawing.Image)
        Me.tsbAccept.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAccept.Name = "tsbAccept"
        Me.tsbAccept.Size = New System.Drawing.Size(26, 28)
        Me.tsbAccept.Text = "Aceptar"
        '
        'tsbCancel
        '
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancel.Image = My.Resources.Resources.cancel_24
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(26, 28)
        Me.tsbCancel.Text = "Cancelar"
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
        Me.GeneralRibbonPageGroup.Text = "Opciones General"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guardar la configuración a la base de datos."
        Me.SaveBarButtonItem.Id = 5
        Me.SaveBarButtonItem.LargeImageIndex = 0
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem9.Text = "Guardar la configuracion"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Guarda la configuracion actual en la base de datos."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem9)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip5
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save_copy.gif")
        '
        'BookSpecialEventsForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "BookSpecialEventsForm2"
        Me.Text = "CONFIGURACIÓN DE EVENTOS DE UN BOOK"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParentPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParentPanelControl.ResumeLayout(False)
        Me.ParentPanelControl.PerformLayout()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainEditingPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainEditingPanelControl.ResumeLayout(False)
        Me.MainEditingPanelControl.PerformLayout()
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainDetailToolStrip.ResumeLayout(False)
        Me.MainDetailToolStrip.PerformLayout()
        CType(Me.EditControlPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditControlPanelControl.ResumeLayout(False)
        Me.EditControlPanelControl.PerformLayout()
        CType(Me.OutParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpecialFunctionLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderEditorToolStrip.ResumeLayout(False)
        Me.HeaderEditorToolStrip.PerformLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ParentPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents MainEditingPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents EditControlPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents HeaderEditorToolStrip As ToolStrip
    Friend WithEvents tsbAccept As ToolStripButton
    Friend WithEvents tsbCancel As ToolStripButton
    Friend WithEvents DetailGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents DetailGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MainDetailToolStrip As ToolStrip
    Friend WithEvents tsbAdd As ToolStripButton
    Friend WithEvents tsbEdit As ToolStripButton
    Friend WithEvents tsbDelete As ToolStripButton
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EventTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DelegateNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EventTypeLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SpecialFunctionLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SpecialFunctionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EventTypeLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OutParametersButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents InParametersButtonEdit As DevExpress.XtraEditors.ButtonEdit
End Class
