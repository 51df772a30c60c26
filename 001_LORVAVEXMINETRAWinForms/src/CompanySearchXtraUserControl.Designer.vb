<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanySearchXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.ClientGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ClientGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RFCGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NombreComercialGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GiroGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EjecutivaGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MarketSegmentGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StatusGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CountryGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.StatusLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.CountryLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.MarketSegmentLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.CampainLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ExecutiveLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NombreComercialTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RFCTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.GiroLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ContactNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CleanSearchSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SearchSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.StateLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.PhoneTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MarketSegmentLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StatusLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CountryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CampainLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.StatusLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarketSegmentLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CampainLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarketSegmentLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CampainLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClientGridControl
        '
        Me.ClientGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientGridControl.Location = New System.Drawing.Point(0, 117)
        Me.ClientGridControl.MainView = Me.ClientGridView
        Me.ClientGridControl.Name = "ClientGridControl"
        Me.ClientGridControl.Size = New System.Drawing.Size(739, 244)
        Me.ClientGridControl.TabIndex = 8
        Me.ClientGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ClientGridView})
        '
        'ClientGridView
        '
        Me.ClientGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.CodeGridColumn, Me.RFCGridColumn, Me.NombreComercialGridColumn, Me.GiroGridColumn, Me.EjecutivaGridColumn, Me.MarketSegmentGridColumn, Me.StatusGridColumn, Me.CountryGridColumn, Me.StateGridColumn})
        Me.ClientGridView.GridControl = Me.ClientGridControl
        Me.ClientGridView.GroupPanelText = "Arrastra el encabezado de una columna aqui para agrupar por esa columna"
        Me.ClientGridView.Name = "ClientGridView"
        Me.ClientGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.Editable = False
        Me.ClientGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ClientGridView.OptionsView.ColumnAutoWidth = False
        Me.ClientGridView.OptionsView.ShowFooter = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "num_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.ToolTip = "Id de la empresa"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 41
        '
        'CodeGridColumn
        '
        Me.CodeGridColumn.Caption = "Clave"
        Me.CodeGridColumn.FieldName = "Clave"
        Me.CodeGridColumn.Name = "CodeGridColumn"
        Me.CodeGridColumn.OptionsColumn.AllowEdit = False
        Me.CodeGridColumn.OptionsColumn.AllowFocus = False
        Me.CodeGridColumn.OptionsColumn.ReadOnly = True
        Me.CodeGridColumn.ToolTip = "Clave de la empresa."
        Me.CodeGridColumn.Visible = True
        Me.CodeGridColumn.VisibleIndex = 1
        Me.CodeGridColumn.Width = 62
        '
        'RFCGridColumn
        '
        Me.RFCGridColumn.Caption = "RFC"
        Me.RFCGridColumn.FieldName = "RFC"
        Me.RFCGridColumn.Name = "RFCGridColumn"
        Me.RFCGridColumn.OptionsColumn.AllowEdit = False
        Me.RFCGridColumn.OptionsColumn.AllowFocus = False
        Me.RFCGridColumn.OptionsColumn.ReadOnly = True
        Me.RFCGridColumn.ToolTip = "RFC de la empresa"
        Me.RFCGridColumn.Visible = True
        Me.RFCGridColumn.VisibleIndex = 2
        Me.RFCGridColumn.Width = 83
        '
        'NombreComercialGridColumn
        '
        Me.NombreComercialGridColumn.Caption = "Nombre Comercial"
        Me.NombreComercialGridColumn.FieldName = "NombreComercial"
        Me.NombreComercialGridColumn.Name = "NombreComercialGridColumn"
        Me.NombreComercialGridColumn.OptionsColumn.AllowEdit = False
        Me.NombreComercialGridColumn.OptionsColumn.AllowFocus = False
        Me.NombreComercialGridColumn.OptionsColumn.ReadOnly = True
        Me.NombreComercialGridColumn.SummaryItem.DisplayFormat = "Total: {0}"
        Me.NombreComercialGridColumn.SummaryItem.FieldName = "nombrecomercial"
        Me.NombreComercialGridColumn.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
        Me.NombreComercialGridColumn.ToolTip = "Nombre comercial de la empresa"
        Me.NombreComercialGridColumn.Visible = True
        Me.NombreComercialGridColumn.VisibleIndex = 3
        Me.NombreComercialGridColumn.Width = 147
        '
        'GiroGridColumn
        '
        Me.GiroGridColumn.Caption = "Giro"
        Me.GiroGridColumn.FieldName = "CoreBusiness"
        Me.GiroGridColumn.Name = "GiroGridColumn"
        Me.GiroGridColumn.OptionsColumn.AllowEdit = False
        Me.GiroGridColumn.OptionsColumn.AllowFocus = False
        Me.GiroGridColumn.OptionsColumn.ReadOnly = True
        Me.GiroGridColumn.Visible = True
        Me.GiroGridColumn.VisibleIndex = 4
        Me.GiroGridColumn.Width = 177
        '
        'EjecutivaGridColumn
        '
        Me.EjecutivaGridColumn.Caption = "Ejecutivo"
        Me.EjecutivaGridColumn.FieldName = "nombrepw"
        Me.EjecutivaGridColumn.Name = "EjecutivaGridColumn"
        Me.EjecutivaGridColumn.OptionsColumn.AllowEdit = False
        Me.EjecutivaGridColumn.OptionsColumn.AllowFocus = False
        Me.EjecutivaGridColumn.OptionsColumn.ReadOnly = True
        Me.EjecutivaGridColumn.Visible = True
        Me.EjecutivaGridColumn.VisibleIndex = 5
        Me.EjecutivaGridColumn.Width = 185
        '
        'MarketSegmentGridColumn
        '
        Me.MarketSegmentGridColumn.Caption = "Segmento"
        Me.MarketSegmentGridColumn.FieldName = "MarketSegment"
        Me.MarketSegmentGridColumn.Name = "MarketSegmentGridColumn"
        Me.MarketSegmentGridColumn.OptionsColumn.AllowEdit = False
        Me.MarketSegmentGridColumn.OptionsColumn.AllowFocus = False
        Me.MarketSegmentGridColumn.OptionsColumn.ReadOnly = True
        Me.MarketSegmentGridColumn.ToolTip = "Segmento de mercado de la empresa"
        Me.MarketSegmentGridColumn.Visible = True
        Me.MarketSegmentGridColumn.VisibleIndex = 6
        '
        'StatusGridColumn
        '
        Me.StatusGridColumn.Caption = "Estatus"
        Me.StatusGridColumn.FieldName = "Status"
        Me.StatusGridColumn.Name = "StatusGridColumn"
        Me.StatusGridColumn.OptionsColumn.AllowEdit = False
        Me.StatusGridColumn.OptionsColumn.AllowFocus = False
        Me.StatusGridColumn.OptionsColumn.ReadOnly = True
        Me.StatusGridColumn.ToolTip = "Estatus de la empresa"
        Me.StatusGridColumn.Visible = True
        Me.StatusGridColumn.VisibleIndex = 7
        '
        'CountryGridColumn
        '
        Me.CountryGridColumn.Caption = "Pais"
        Me.CountryGridColumn.FieldName = "Country"
        Me.CountryGridColumn.Name = "CountryGridColumn"
        Me.CountryGridColumn.OptionsColumn.AllowEdit = False
        Me.CountryGridColumn.OptionsColumn.AllowFocus = False
        Me.CountryGridColumn.OptionsColumn.ReadOnly = True
        Me.CountryGridColumn.ToolTip = "Indica el pais de la empresa"
        Me.CountryGridColumn.Visible = True
        Me.CountryGridColumn.VisibleIndex = 8
        '
        'StateGridColumn
        '
        Me.StateGridColumn.Caption = "Estado"
        Me.StateGridColumn.FieldName = "Name05"
        Me.StateGridColumn.Name = "StateGridColumn"
        Me.StateGridColumn.OptionsColumn.AllowEdit = False
        Me.StateGridColumn.OptionsColumn.AllowFocus = False
        Me.StateGridColumn.OptionsColumn.ReadOnly = True
        Me.StateGridColumn.Visible = True
        Me.StateGridColumn.VisibleIndex = 9
        Me.StateGridColumn.Width = 150
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.StatusLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.CountryLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.MarketSegmentLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.CampainLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.ExecutiveLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.CodeTextEdit)
        Me.LayoutControl1.Controls.Add(Me.NombreComercialTextEdit)
        Me.LayoutControl1.Controls.Add(Me.RFCTextEdit)
        Me.LayoutControl1.Controls.Add(Me.GiroLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.ContactNameTextEdit)
        Me.LayoutControl1.Controls.Add(Me.CleanSearchSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.SearchSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.StateLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.PhoneTextEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(739, 117)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'StatusLookUpEdit
        '
        Me.StatusLookUpEdit.Location = New System.Drawing.Point(127, 60)
        Me.StatusLookUpEdit.Name = "StatusLookUpEdit"
        Me.StatusLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StatusLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.StatusLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status", "Estatus")})
        Me.StatusLookUpEdit.Properties.NullText = "[Selecciona el estatus]"
        Me.StatusLookUpEdit.Size = New System.Drawing.Size(99, 20)
        Me.StatusLookUpEdit.StyleController = Me.LayoutControl1
        Me.StatusLookUpEdit.TabIndex = 22
        '
        'CountryLookUpEdit
        '
        Me.CountryLookUpEdit.Location = New System.Drawing.Point(345, 60)
        Me.CountryLookUpEdit.Name = "CountryLookUpEdit"
        Me.CountryLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.CountryLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Pais")})
        Me.CountryLookUpEdit.Properties.NullText = "[Selecciona el pais]"
        Me.CountryLookUpEdit.Size = New System.Drawing.Size(92, 20)
        Me.CountryLookUpEdit.StyleController = Me.LayoutControl1
        Me.CountryLookUpEdit.TabIndex = 21
        '
        'MarketSegmentLookUpEdit
        '
        Me.MarketSegmentLookUpEdit.Location = New System.Drawing.Point(556, 36)
        Me.MarketSegmentLookUpEdit.Name = "MarketSegmentLookUpEdit"
        Me.MarketSegmentLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.MarketSegmentLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.MarketSegmentLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Segment", "Segmento")})
        Me.MarketSegmentLookUpEdit.Properties.NullText = "[Selecciona el segmento]"
        Me.MarketSegmentLookUpEdit.Size = New System.Drawing.Size(97, 20)
        Me.MarketSegmentLookUpEdit.StyleController = Me.LayoutControl1
        Me.MarketSegmentLookUpEdit.TabIndex = 20
        '
        'CampainLookUpEdit
        '
        Me.CampainLookUpEdit.Location = New System.Drawing.Point(127, 84)
        Me.CampainLookUpEdit.Name = "CampainLookUpEdit"
        Me.CampainLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.CampainLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Campaña"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Descripcion")})
        Me.CampainLookUpEdit.Properties.NullText = "[Seleccione una campaña]"
        Me.CampainLookUpEdit.Size = New System.Drawing.Size(99, 20)
        Me.CampainLookUpEdit.StyleController = Me.LayoutControl1
        Me.CampainLookUpEdit.TabIndex = 19
        '
        'ExecutiveLookUpEdit
        '
        Me.ExecutiveLookUpEdit.Location = New System.Drawing.Point(345, 36)
        Me.ExecutiveLookUpEdit.Name = "ExecutiveLookUpEdit"
        Me.ExecutiveLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ExecutiveLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.ExecutiveLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tabpass_id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nombrepw", 150, "Nombre")})
        Me.ExecutiveLookUpEdit.Properties.NullText = "[Selecciona un ejecutivo]"
        Me.ExecutiveLookUpEdit.Size = New System.Drawing.Size(92, 20)
        Me.ExecutiveLookUpEdit.StyleController = Me.LayoutControl1
        Me.ExecutiveLookUpEdit.TabIndex = 18
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(556, 12)
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CodeTextEdit.Properties.MaxLength = 4
        Me.CodeTextEdit.Size = New System.Drawing.Size(97, 20)
        Me.CodeTextEdit.StyleController = Me.LayoutControl1
        Me.CodeTextEdit.TabIndex = 17
        '
        'NombreComercialTextEdit
        '
        Me.NombreComercialTextEdit.Location = New System.Drawing.Point(127, 12)
        Me.NombreComercialTextEdit.Name = "NombreComercialTextEdit"
        Me.NombreComercialTextEdit.Properties.MaxLength = 150
        Me.NombreComercialTextEdit.Size = New System.Drawing.Size(99, 20)
        Me.NombreComercialTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Nombre comercial"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Escribe el nombre comercial de la empresa a buscar, puede ser el nombre comercial" &
    " o parte de este."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.NombreComercialTextEdit.SuperTip = SuperToolTip1
        Me.NombreComercialTextEdit.TabIndex = 3
        '
        'RFCTextEdit
        '
        Me.RFCTextEdit.Location = New System.Drawing.Point(345, 12)
        Me.RFCTextEdit.Name = "RFCTextEdit"
        Me.RFCTextEdit.Properties.MaxLength = 150
        Me.RFCTextEdit.Size = New System.Drawing.Size(92, 20)
        Me.RFCTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Busqueda por RFC"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Teclea el RFC de la empresa a buscar o parte de este."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.RFCTextEdit.SuperTip = SuperToolTip2
        Me.RFCTextEdit.TabIndex = 6
        '
        'GiroLookUpEdit
        '
        Me.GiroLookUpEdit.Location = New System.Drawing.Point(127, 36)
        Me.GiroLookUpEdit.Name = "GiroLookUpEdit"
        Me.GiroLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.GiroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.GiroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CoreBusiness", "Giro")})
        Me.GiroLookUpEdit.Properties.NullText = "[Selecciona el giro]"
        Me.GiroLookUpEdit.Size = New System.Drawing.Size(99, 20)
        Me.GiroLookUpEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Busqueda por giro"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Selecciona el giro de la empresa a buscar."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.GiroLookUpEdit.SuperTip = SuperToolTip3
        Me.GiroLookUpEdit.TabIndex = 8
        '
        'ContactNameTextEdit
        '
        Me.ContactNameTextEdit.Location = New System.Drawing.Point(345, 84)
        Me.ContactNameTextEdit.Name = "ContactNameTextEdit"
        Me.ContactNameTextEdit.Properties.MaxLength = 150
        Me.ContactNameTextEdit.Size = New System.Drawing.Size(92, 20)
        Me.ContactNameTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Busqueda por contacto"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica el nombre o parte del nombre del contacto de la empresa a buscar."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ContactNameTextEdit.SuperTip = SuperToolTip4
        Me.ContactNameTextEdit.TabIndex = 10
        '
        'CleanSearchSimpleButton
        '
        Me.CleanSearchSimpleButton.Location = New System.Drawing.Point(657, 38)
        Me.CleanSearchSimpleButton.Name = "CleanSearchSimpleButton"
        Me.CleanSearchSimpleButton.Size = New System.Drawing.Size(70, 22)
        Me.CleanSearchSimpleButton.StyleController = Me.LayoutControl1
        ToolTipTitleItem9.Text = "Limpiar búsqueda."
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Con este botón se limpia la configuración de la búsqueda realizada previamente y " &
    "prepara los controles para una nueva búsqueda."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.CleanSearchSimpleButton.SuperTip = SuperToolTip5
        Me.CleanSearchSimpleButton.TabIndex = 16
        Me.CleanSearchSimpleButton.Text = "Limpiar"
        '
        'SearchSimpleButton
        '
        Me.SearchSimpleButton.Location = New System.Drawing.Point(657, 12)
        Me.SearchSimpleButton.Name = "SearchSimpleButton"
        Me.SearchSimpleButton.Size = New System.Drawing.Size(70, 22)
        Me.SearchSimpleButton.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Text = "Buscar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Mediante este boton le indica al sistema que realice la busqueda mediante los cri" &
    "terios seleccionados."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.SearchSimpleButton.SuperTip = SuperToolTip6
        Me.SearchSimpleButton.TabIndex = 4
        Me.SearchSimpleButton.Text = "Buscar"
        '
        'StateLookUpEdit
        '
        Me.StateLookUpEdit.Location = New System.Drawing.Point(556, 60)
        Me.StateLookUpEdit.Name = "StateLookUpEdit"
        Me.StateLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StateLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Close)})
        Me.StateLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name05", "Estado")})
        Me.StateLookUpEdit.Properties.NullText = "[Selecciona el estado]"
        Me.StateLookUpEdit.Size = New System.Drawing.Size(97, 20)
        Me.StateLookUpEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Busqueda por estado"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Selecciona el estado de las empresas a buscar."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.StateLookUpEdit.SuperTip = SuperToolTip7
        Me.StateLookUpEdit.TabIndex = 15
        '
        'PhoneTextEdit
        '
        Me.PhoneTextEdit.Location = New System.Drawing.Point(556, 84)
        Me.PhoneTextEdit.Name = "PhoneTextEdit"
        Me.PhoneTextEdit.Properties.MaxLength = 150
        Me.PhoneTextEdit.Size = New System.Drawing.Size(97, 20)
        Me.PhoneTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Text = "Busqueda por telefono"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Indica el telefono de la empresa a buscar."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.PhoneTextEdit.SuperTip = SuperToolTip8
        Me.PhoneTextEdit.TabIndex = 14
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.MarketSegmentLayoutControlItem, Me.StatusLayoutControlItem, Me.CountryLayoutControlItem, Me.LayoutControlItem5, Me.CampainLayoutControlItem, Me.LayoutControlItem4, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(739, 117)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.NombreComercialTextEdit
        Me.LayoutControlItem1.CustomizationFormText = "Nombre Comercial:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem1.Text = "Nombre Comercial:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.RFCTextEdit
        Me.LayoutControlItem3.CustomizationFormText = "RFC:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(218, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(211, 24)
        Me.LayoutControlItem3.Text = "RFC:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GiroLookUpEdit
        Me.LayoutControlItem2.CustomizationFormText = "Giro:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem2.Text = "Giro:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.CleanSearchSimpleButton
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(645, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(74, 71)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.SearchSimpleButton
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(645, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.CodeTextEdit
        Me.LayoutControlItem9.CustomizationFormText = "Clave:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(429, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(216, 24)
        Me.LayoutControlItem9.Text = "Clave:"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ExecutiveLookUpEdit
        Me.LayoutControlItem10.CustomizationFormText = "Ejecutivo:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(218, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(211, 24)
        Me.LayoutControlItem10.Text = "Ejecutivo:"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(111, 13)
        '
        'MarketSegmentLayoutControlItem
        '
        Me.MarketSegmentLayoutControlItem.Control = Me.MarketSegmentLookUpEdit
        Me.MarketSegmentLayoutControlItem.CustomizationFormText = "Segmento de Mercado:"
        Me.MarketSegmentLayoutControlItem.Location = New System.Drawing.Point(429, 24)
        Me.MarketSegmentLayoutControlItem.Name = "MarketSegmentLayoutControlItem"
        Me.MarketSegmentLayoutControlItem.Size = New System.Drawing.Size(216, 24)
        Me.MarketSegmentLayoutControlItem.Text = "Segmento de Mercado:"
        Me.MarketSegmentLayoutControlItem.TextSize = New System.Drawing.Size(111, 13)
        '
        'StatusLayoutControlItem
        '
        Me.StatusLayoutControlItem.Control = Me.StatusLookUpEdit
        Me.StatusLayoutControlItem.CustomizationFormText = "Estatus:"
        Me.StatusLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.StatusLayoutControlItem.Name = "StatusLayoutControlItem"
        Me.StatusLayoutControlItem.Size = New System.Drawing.Size(218, 24)
        Me.StatusLayoutControlItem.Text = "Estatus:"
        Me.StatusLayoutControlItem.TextSize = New System.Drawing.Size(111, 13)
        '
        'CountryLayoutControlItem
        '
        Me.CountryLayoutControlItem.Control = Me.CountryLookUpEdit
        Me.CountryLayoutControlItem.CustomizationFormText = "Pais:"
        Me.CountryLayoutControlItem.Location = New System.Drawing.Point(218, 48)
        Me.CountryLayoutControlItem.Name = "CountryLayoutControlItem"
        Me.CountryLayoutControlItem.Size = New System.Drawing.Size(211, 24)
        Me.CountryLayoutControlItem.Text = "Pais:"
        Me.CountryLayoutControlItem.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.StateLookUpEdit
        Me.LayoutControlItem5.CustomizationFormText = "Estado:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(429, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(216, 24)
        Me.LayoutControlItem5.Text = "Estado:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(111, 13)
        '
        'CampainLayoutControlItem
        '
        Me.CampainLayoutControlItem.Control = Me.CampainLookUpEdit
        Me.CampainLayoutControlItem.CustomizationFormText = "Campaña:"
        Me.CampainLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.CampainLayoutControlItem.Name = "CampainLayoutControlItem"
        Me.CampainLayoutControlItem.Size = New System.Drawing.Size(218, 25)
        Me.CampainLayoutControlItem.Text = "Campaña:"
        Me.CampainLayoutControlItem.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ContactNameTextEdit
        Me.LayoutControlItem4.CustomizationFormText = "Nombre Contacto:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(218, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(211, 25)
        Me.LayoutControlItem4.Text = "Nombre Contacto:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.PhoneTextEdit
        Me.LayoutControlItem6.CustomizationFormText = "Telefono:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(429, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(216, 25)
        Me.LayoutControlItem6.Text = "Telefono:"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(111, 13)
        '
        'CompanySearchXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientGridControl)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "CompanySearchXtraUserControl"
        Me.Size = New System.Drawing.Size(739, 361)
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.StatusLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarketSegmentLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CampainLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarketSegmentLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CampainLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CodeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NombreComercialGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RFCGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GiroGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EjecutivaGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ClientGridControl As DevExpress.XtraGrid.GridControl
    Public WithEvents ExecutiveLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents NombreComercialTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents RFCTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents GiroLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents ContactNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents CleanSearchSimpleButton As DevExpress.XtraEditors.SimpleButton
    Public WithEvents SearchSimpleButton As DevExpress.XtraEditors.SimpleButton
    Public WithEvents StateLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents PhoneTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents ClientGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CampainLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CampainLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MarketSegmentLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents MarketSegmentLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CountryLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CountryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StatusLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents StatusLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MarketSegmentGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CountryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusGridColumn As DevExpress.XtraGrid.Columns.GridColumn

End Class
