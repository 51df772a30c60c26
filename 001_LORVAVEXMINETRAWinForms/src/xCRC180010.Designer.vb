<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC180010
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC180010))
        Dim superToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.DuplicateClientsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DuplicatedClientsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RFCGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.InvoiceNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CalleGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NoExteriorGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NoInteriorGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColoniaGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReferenciaGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LocalidadGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MunicipioGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdEstadoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PaisGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MediumlImageCollection = New DevExpress.Utils.ImageCollection()
        Me.SelectCompanySimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.DuplicateClientsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DuplicatedClientsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediumlImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DuplicateClientsGridControl
        '
        Me.DuplicateClientsGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DuplicateClientsGridControl.Location = New System.Drawing.Point(12, 6)
        Me.DuplicateClientsGridControl.MainView = Me.DuplicatedClientsGridView
        Me.DuplicateClientsGridControl.Name = "DuplicateClientsGridControl"
        Me.DuplicateClientsGridControl.Size = New System.Drawing.Size(696, 212)
        Me.DuplicateClientsGridControl.TabIndex = 1
        Me.DuplicateClientsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DuplicatedClientsGridView})
        '
        'DuplicatedClientsGridView
        '
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.Options.UseTextOptions = True
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.DuplicatedClientsGridView.Appearance.ViewCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.DuplicatedClientsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.CodeGridColumn, Me.RFCGridColumn, Me.NameGridColumn, Me.InvoiceNameGridColumn, Me.CalleGridColumn, Me.NoExteriorGridColumn, Me.NoInteriorGridColumn, Me.ColoniaGridColumn, Me.ReferenciaGridColumn, Me.LocalidadGridColumn, Me.MunicipioGridColumn, Me.IdEstadoGridColumn, Me.PaisGridColumn})
        Me.DuplicatedClientsGridView.GridControl = Me.DuplicateClientsGridControl
        Me.DuplicatedClientsGridView.Name = "DuplicatedClientsGridView"
        Me.DuplicatedClientsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DuplicatedClientsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.DuplicatedClientsGridView.OptionsBehavior.Editable = False
        Me.DuplicatedClientsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.DuplicatedClientsGridView.OptionsView.ColumnAutoWidth = False
        Me.DuplicatedClientsGridView.OptionsView.ShowGroupPanel = False
        Me.DuplicatedClientsGridView.OptionsView.ShowViewCaption = True
        Me.DuplicatedClientsGridView.ViewCaption = resources.GetString("DuplicatedClientsGridView.ViewCaption")
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.ToolTip = "Id de la empresa"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'CodeGridColumn
        '
        Me.CodeGridColumn.Caption = "Clave"
        Me.CodeGridColumn.FieldName = "Clave"
        Me.CodeGridColumn.Name = "CodeGridColumn"
        Me.CodeGridColumn.OptionsColumn.AllowEdit = False
        Me.CodeGridColumn.OptionsColumn.AllowFocus = False
        Me.CodeGridColumn.Visible = True
        Me.CodeGridColumn.VisibleIndex = 1
        '
        'RFCGridColumn
        '
        Me.RFCGridColumn.Caption = "RFC"
        Me.RFCGridColumn.FieldName = "RFC"
        Me.RFCGridColumn.Name = "RFCGridColumn"
        Me.RFCGridColumn.OptionsColumn.AllowEdit = False
        Me.RFCGridColumn.OptionsColumn.AllowFocus = False
        Me.RFCGridColumn.Visible = True
        Me.RFCGridColumn.VisibleIndex = 2
        Me.RFCGridColumn.Width = 100
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre Comercial"
        Me.NameGridColumn.FieldName = "NombreComercial"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.AllowFocus = False
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 3
        Me.NameGridColumn.Width = 150
        '
        'InvoiceNameGridColumn
        '
        Me.InvoiceNameGridColumn.Caption = "Razon Social"
        Me.InvoiceNameGridColumn.FieldName = "RazonSocial"
        Me.InvoiceNameGridColumn.Name = "InvoiceNameGridColumn"
        Me.InvoiceNameGridColumn.OptionsColumn.AllowEdit = False
        Me.InvoiceNameGridColumn.OptionsColumn.AllowFocus = False
        Me.InvoiceNameGridColumn.Visible = True
        Me.InvoiceNameGridColumn.VisibleIndex = 4
        Me.InvoiceNameGridColumn.Width = 150
        '
        'CalleGridColumn
        '
        Me.CalleGridColumn.Caption = "Calle"
        Me.CalleGridColumn.FieldName = "Calle"
        Me.CalleGridColumn.Name = "CalleGridColumn"
        Me.CalleGridColumn.OptionsColumn.AllowEdit = False
        Me.CalleGridColumn.OptionsColumn.AllowFocus = False
        Me.CalleGridColumn.OptionsColumn.ReadOnly = True
        Me.CalleGridColumn.Visible = True
        Me.CalleGridColumn.VisibleIndex = 5
        Me.CalleGridColumn.Width = 150
        '
        'NoExteriorGridColumn
        '
        Me.NoExteriorGridColumn.Caption = "No Exterior"
        Me.NoExteriorGridColumn.FieldName = "NoExterior"
        Me.NoExteriorGridColumn.Name = "NoExteriorGridColumn"
        Me.NoExteriorGridColumn.OptionsColumn.AllowEdit = False
        Me.NoExteriorGridColumn.OptionsColumn.AllowFocus = False
        Me.NoExteriorGridColumn.OptionsColumn.ReadOnly = True
        Me.NoExteriorGridColumn.Visible = True
        Me.NoExteriorGridColumn.VisibleIndex = 6
        '
        'NoInteriorGridColumn
        '
        Me.NoInteriorGridColumn.Caption = "No. Interior"
        Me.NoInteriorGridColumn.FieldName = "NoInterior"
        Me.NoInteriorGridColumn.Name = "NoInteriorGridColumn"
        Me.NoInteriorGridColumn.OptionsColumn.AllowEdit = False
        Me.NoInteriorGridColumn.OptionsColumn.AllowFocus = False
        Me.NoInteriorGridColumn.OptionsColumn.ReadOnly = True
        Me.NoInteriorGridColumn.Visible = True
        Me.NoInteriorGridColumn.VisibleIndex = 7
        '
        'ColoniaGridColumn
        '
        Me.ColoniaGridColumn.Caption = "Colonia"
        Me.ColoniaGridColumn.FieldName = "Colonia"
        Me.ColoniaGridColumn.Name = "ColoniaGridColumn"
        Me.ColoniaGridColumn.OptionsColumn.AllowEdit = False
        Me.ColoniaGridColumn.OptionsColumn.AllowFocus = False
        Me.ColoniaGridColumn.OptionsColumn.ReadOnly = True
        Me.ColoniaGridColumn.Visible = True
        Me.ColoniaGridColumn.VisibleIndex = 8
        Me.ColoniaGridColumn.Width = 150
        '
        'ReferenciaGridColumn
        '
        Me.ReferenciaGridColumn.Caption = "Referencia"
        Me.ReferenciaGridColumn.FieldName = "Referencia"
        Me.ReferenciaGridColumn.Name = "ReferenciaGridColumn"
        Me.ReferenciaGridColumn.OptionsColumn.AllowEdit = False
        Me.ReferenciaGridColumn.OptionsColumn.AllowFocus = False
        Me.ReferenciaGridColumn.Visible = True
        Me.ReferenciaGridColumn.VisibleIndex = 9
        Me.ReferenciaGridColumn.Width = 150
        '
        'LocalidadGridColumn
        '
        Me.LocalidadGridColumn.Caption = "Localidad"
        Me.LocalidadGridColumn.FieldName = "Localidad"
        Me.LocalidadGridColumn.Name = "LocalidadGridColumn"
        Me.LocalidadGridColumn.OptionsColumn.AllowEdit = False
        Me.LocalidadGridColumn.OptionsColumn.AllowFocus = False
        Me.LocalidadGridColumn.OptionsColumn.ReadOnly = True
        Me.LocalidadGridColumn.Visible = True
        Me.LocalidadGridColumn.VisibleIndex = 10
        Me.LocalidadGridColumn.Width = 150
        '
        'MunicipioGridColumn
        '
        Me.MunicipioGridColumn.Caption = "Municipio"
        Me.MunicipioGridColumn.FieldName = "Municipio"
        Me.MunicipioGridColumn.Name = "MunicipioGridColumn"
        Me.MunicipioGridColumn.OptionsColumn.AllowEdit = False
        Me.MunicipioGridColumn.OptionsColumn.AllowFocus = False
        Me.MunicipioGridColumn.OptionsColumn.ReadOnly = True
        Me.MunicipioGridColumn.Visible = True
        Me.MunicipioGridColumn.VisibleIndex = 11
        Me.MunicipioGridColumn.Width = 150
        '
        'IdEstadoGridColumn
        '
        Me.IdEstadoGridColumn.Caption = "Estado"
        Me.IdEstadoGridColumn.FieldName = "IdEstado"
        Me.IdEstadoGridColumn.Name = "IdEstadoGridColumn"
        Me.IdEstadoGridColumn.OptionsColumn.AllowEdit = False
        Me.IdEstadoGridColumn.OptionsColumn.AllowFocus = False
        Me.IdEstadoGridColumn.OptionsColumn.ReadOnly = True
        Me.IdEstadoGridColumn.Visible = True
        Me.IdEstadoGridColumn.VisibleIndex = 12
        Me.IdEstadoGridColumn.Width = 150
        '
        'PaisGridColumn
        '
        Me.PaisGridColumn.Caption = "Pais"
        Me.PaisGridColumn.FieldName = "Pais"
        Me.PaisGridColumn.Name = "PaisGridColumn"
        Me.PaisGridColumn.OptionsColumn.AllowEdit = False
        Me.PaisGridColumn.OptionsColumn.AllowFocus = False
        Me.PaisGridColumn.OptionsColumn.ReadOnly = True
        Me.PaisGridColumn.Visible = True
        Me.PaisGridColumn.VisibleIndex = 13
        Me.PaisGridColumn.Width = 150
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.ImageIndex = 0
        Me.CancelSimpleButton.ImageList = Me.MediumlImageCollection
        Me.CancelSimpleButton.Location = New System.Drawing.Point(575, 224)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(131, 29)
        Me.CancelSimpleButton.TabIndex = 2
        Me.CancelSimpleButton.Text = "Generar Sucursal"
        '
        'MediumlImageCollection
        '
        Me.MediumlImageCollection.ImageSize = New System.Drawing.Size(24, 24)
        Me.MediumlImageCollection.ImageStream = CType(resources.GetObject("MediumlImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.MediumlImageCollection.Images.SetKeyName(0, "Bank 2 Add.png")
        Me.MediumlImageCollection.Images.SetKeyName(1, "Bank 2 Edit 1.png")
        '
        'SelectCompanySimpleButton
        '
        Me.SelectCompanySimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectCompanySimpleButton.ImageIndex = 1
        Me.SelectCompanySimpleButton.ImageList = Me.MediumlImageCollection
        Me.SelectCompanySimpleButton.Location = New System.Drawing.Point(449, 224)
        Me.SelectCompanySimpleButton.Name = "SelectCompanySimpleButton"
        Me.SelectCompanySimpleButton.Size = New System.Drawing.Size(120, 29)
        toolTipTitleItem1.Text = "Seleccionar"
        toolTipItem1.LeftIndent = 6
        toolTipItem1.Text = "Seleccionar la empresa para editar los campos y no duplicar la informacion."
        toolTipTitleItem2.LeftIndent = 6
        toolTipTitleItem2.Text = "RalleNia"
        superToolTip1.Items.Add(toolTipTitleItem1)
        superToolTip1.Items.Add(toolTipItem1)
        superToolTip1.Items.Add(toolTipSeparatorItem1)
        superToolTip1.Items.Add(toolTipTitleItem2)
        Me.SelectCompanySimpleButton.SuperTip = superToolTip1
        Me.SelectCompanySimpleButton.TabIndex = 3
        Me.SelectCompanySimpleButton.Text = "Seleccionar"
        '
        'xCRC180010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(718, 265)
        Me.Controls.Add(Me.SelectCompanySimpleButton)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.DuplicateClientsGridControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "xCRC180010"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Empresas que pueden ser duplicadas"
        CType(Me.DuplicateClientsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DuplicatedClientsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediumlImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DuplicatedClientsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Public WithEvents DuplicateClientsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CodeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RFCGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents InvoiceNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CalleGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NoExteriorGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NoInteriorGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColoniaGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReferenciaGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LocalidadGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MunicipioGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdEstadoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PaisGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MediumlImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SelectCompanySimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
