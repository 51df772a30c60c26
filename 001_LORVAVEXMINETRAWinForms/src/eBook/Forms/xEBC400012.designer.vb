Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC400012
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
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC400012))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.NumberFieldsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.dsFields = New System.Data.DataSet()
        Me.dtNumbers = New System.Data.DataTable()
        Me.NumberLetter = New System.Data.DataColumn()
        Me.NumberDescription = New System.Data.DataColumn()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.dtFormulas = New System.Data.DataTable()
        Me.FormulaOrder = New System.Data.DataColumn()
        Me.FLetter = New System.Data.DataColumn()
        Me.FDescription = New System.Data.DataColumn()
        Me.FSection = New System.Data.DataColumn()
        Me.FFormula = New System.Data.DataColumn()
        Me.NumberFieldsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colLetter1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LetterRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colDescription1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CampoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SeccionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.FormulaFieldsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FormulaFieldsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLetter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSection = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFormula = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        Me.PrincipalRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EditarLetrasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GuardarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.OrderRepositoryItemSpinEdit = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.FormulaRepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.ColFieldName = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.NumberFieldsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtNumbers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFormulas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumberFieldsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LetterRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.FormulaFieldsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormulaFieldsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderRepositoryItemSpinEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormulaRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.EditarLetrasBarButtonItem, Me.GuardarBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PrincipalRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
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
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.NumberFieldsGridControl)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(310, 417)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Campos Numéricos"
        '
        'NumberFieldsGridControl
        '
        Me.NumberFieldsGridControl.DataMember = "dtNumbers"
        Me.NumberFieldsGridControl.DataSource = Me.dsFields
        Me.NumberFieldsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumberFieldsGridControl.Location = New System.Drawing.Point(2, 21)
        Me.NumberFieldsGridControl.MainView = Me.NumberFieldsGridView
        Me.NumberFieldsGridControl.MenuManager = Me.RibbonControl
        Me.NumberFieldsGridControl.Name = "NumberFieldsGridControl"
        Me.NumberFieldsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.LetterRepositoryItemTextEdit})
        Me.NumberFieldsGridControl.Size = New System.Drawing.Size(306, 394)
        Me.NumberFieldsGridControl.TabIndex = 0
        Me.NumberFieldsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.NumberFieldsGridView})
        '
        'dsFields
        '
        Me.dsFields.DataSetName = "dsFields"
        Me.dsFields.Tables.AddRange(New System.Data.DataTable() {Me.dtNumbers, Me.dtFormulas})
        '
        'dtNumbers
        '
        Me.dtNumbers.Columns.AddRange(New System.Data.DataColumn() {Me.NumberLetter, Me.NumberDescription, Me.DataColumn1, Me.DataColumn2})
        Me.dtNumbers.TableName = "dtNumbers"
        '
        'NumberLetter
        '
        Me.NumberLetter.Caption = "Letra"
        Me.NumberLetter.ColumnName = "Letter"
        Me.NumberLetter.DefaultValue = ""
        '
        'NumberDescription
        '
        Me.NumberDescription.Caption = "Descripción"
        Me.NumberDescription.ColumnName = "Description"
        Me.NumberDescription.DefaultValue = ""
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "Campo"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Seccion"
        Me.DataColumn2.ColumnName = "Seccion"
        '
        'dtFormulas
        '
        Me.dtFormulas.Columns.AddRange(New System.Data.DataColumn() {Me.FormulaOrder, Me.FLetter, Me.FDescription, Me.FSection, Me.FFormula, Me.DataColumn3})
        Me.dtFormulas.TableName = "dtFormulas"
        '
        'FormulaOrder
        '
        Me.FormulaOrder.Caption = "Orden"
        Me.FormulaOrder.ColumnName = "Order"
        Me.FormulaOrder.DataType = GetType(Integer)
        '
        'FLetter
        '
        Me.FLetter.Caption = "Letra"
        Me.FLetter.ColumnName = "Letter"
        Me.FLetter.DefaultValue = ""
        Me.FLetter.ReadOnly = True
        '
        'FDescription
        '
        Me.FDescription.Caption = "Descripción"
        Me.FDescription.ColumnName = "Description"
        Me.FDescription.DefaultValue = ""
        Me.FDescription.ReadOnly = True
        '
        'FSection
        '
        Me.FSection.Caption = "Sección"
        Me.FSection.ColumnName = "Section"
        Me.FSection.DefaultValue = ""
        Me.FSection.ReadOnly = True
        '
        'FFormula
        '
        Me.FFormula.ColumnName = "Formula"
        Me.FFormula.DefaultValue = ""
        '
        'NumberFieldsGridView
        '
        Me.NumberFieldsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colLetter1, Me.colDescription1, Me.CampoGridColumn, Me.SeccionGridColumn})
        Me.NumberFieldsGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.NumberFieldsGridView.GridControl = Me.NumberFieldsGridControl
        Me.NumberFieldsGridView.GroupPanelText = "Arrastrre una columna aqui para agrupar el grid por dicha columna."
        Me.NumberFieldsGridView.Name = "NumberFieldsGridView"
        Me.NumberFieldsGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colLetter1, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colLetter1
        '
        Me.colLetter1.ColumnEdit = Me.LetterRepositoryItemTextEdit
        Me.colLetter1.FieldName = "Letter"
        Me.colLetter1.Name = "colLetter1"
        Me.colLetter1.OptionsColumn.AllowEdit = False
        Me.colLetter1.OptionsColumn.AllowFocus = False
        Me.colLetter1.OptionsColumn.ReadOnly = True
        Me.colLetter1.Visible = True
        Me.colLetter1.VisibleIndex = 0
        Me.colLetter1.Width = 50
        '
        'LetterRepositoryItemTextEdit
        '
        Me.LetterRepositoryItemTextEdit.AutoHeight = False
        Me.LetterRepositoryItemTextEdit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LetterRepositoryItemTextEdit.MaxLength = 2
        Me.LetterRepositoryItemTextEdit.Name = "LetterRepositoryItemTextEdit"
        '
        'colDescription1
        '
        Me.colDescription1.FieldName = "Description"
        Me.colDescription1.Name = "colDescription1"
        Me.colDescription1.OptionsColumn.AllowEdit = False
        Me.colDescription1.OptionsColumn.AllowFocus = False
        Me.colDescription1.OptionsColumn.ReadOnly = True
        Me.colDescription1.Visible = True
        Me.colDescription1.VisibleIndex = 1
        Me.colDescription1.Width = 88
        '
        'CampoGridColumn
        '
        Me.CampoGridColumn.Caption = "Campo"
        Me.CampoGridColumn.FieldName = "Campo"
        Me.CampoGridColumn.Name = "CampoGridColumn"
        Me.CampoGridColumn.OptionsColumn.AllowEdit = False
        Me.CampoGridColumn.OptionsColumn.AllowFocus = False
        Me.CampoGridColumn.OptionsColumn.ReadOnly = True
        Me.CampoGridColumn.Visible = True
        Me.CampoGridColumn.VisibleIndex = 2
        Me.CampoGridColumn.Width = 88
        '
        'SeccionGridColumn
        '
        Me.SeccionGridColumn.Caption = "Seccion"
        Me.SeccionGridColumn.FieldName = "Seccion"
        Me.SeccionGridColumn.Name = "SeccionGridColumn"
        Me.SeccionGridColumn.OptionsColumn.AllowEdit = False
        Me.SeccionGridColumn.OptionsColumn.AllowFocus = False
        Me.SeccionGridColumn.OptionsColumn.ReadOnly = True
        Me.SeccionGridColumn.Visible = True
        Me.SeccionGridColumn.VisibleIndex = 3
        Me.SeccionGridColumn.Width = 64
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.FormulaFieldsGridControl)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(467, 417)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Formulas"
        '
        'FormulaFieldsGridControl
        '
        Me.FormulaFieldsGridControl.DataMember = "dtFormulas"
        Me.FormulaFieldsGridControl.DataSource = Me.dsFields
        Me.FormulaFieldsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormulaFieldsGridControl.Location = New System.Drawing.Point(2, 21)
        Me.FormulaFieldsGridControl.MainView = Me.FormulaFieldsGridView
        Me.FormulaFieldsGridControl.MenuManager = Me.RibbonControl
        Me.FormulaFieldsGridControl.Name = "FormulaFieldsGridControl"
        Me.FormulaFieldsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.OrderRepositoryItemSpinEdit, Me.FormulaRepositoryItemTextEdit})
        Me.FormulaFieldsGridControl.Size = New System.Drawing.Size(463, 394)
        Me.FormulaFieldsGridControl.TabIndex = 0
        Me.FormulaFieldsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FormulaFieldsGridView})
        '
        'FormulaFieldsGridView
        '
        Me.FormulaFieldsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colOrder, Me.colLetter, Me.colDescription, Me.ColFieldName, Me.colSection, Me.colFormula})
        Me.FormulaFieldsGridView.GridControl = Me.FormulaFieldsGridControl
        Me.FormulaFieldsGridView.GroupPanelText = "Arrastrre una columna aqui para agrupar el grid por dicha columna."
        Me.FormulaFieldsGridView.Name = "FormulaFieldsGridView"
        Me.FormulaFieldsGridView.OptionsBehavior.FocusLeaveOnTab = True
        Me.FormulaFieldsGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colOrder, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colOrder
        '
        Me.colOrder.ColumnEdit = Me.OrderRepositoryItemSpinEdit
        Me.colOrder.FieldName = "Order"
        Me.colOrder.Name = "colOrder"
        Me.colOrder.OptionsColumn.ReadOnly = True
        Me.colOrder.Visible = True
        Me.colOrder.VisibleIndex = 0
        Me.colOrder.Width = 42
        '
        'colLetter
        '
        Me.colLetter.FieldName = "Letter"
        Me.colLetter.Name = "colLetter"
        Me.colLetter.OptionsColumn.AllowEdit = False
        Me.colLetter.OptionsColumn.AllowFocus = False
        Me.colLetter.OptionsColumn.ReadOnly = True
        Me.colLetter.Visible = True
        Me.colLetter.VisibleIndex = 1
        Me.colLetter.Width = 42
        '
        'colDescription
        '
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.OptionsColumn.AllowEdit = False
        Me.colDescription.OptionsColumn.AllowFocus = False
        Me.colDescription.OptionsColumn.ReadOnly = True
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 2
        Me.colDescription.Width = 96
        '
        'colSection
        '
        Me.colSection.FieldName = "Section"
        Me.colSection.Name = "colSection"
        Me.colSection.OptionsColumn.AllowEdit = False
        Me.colSection.OptionsColumn.AllowFocus = False
        Me.colSection.OptionsColumn.ReadOnly = True
        Me.colSection.Visible = True
        Me.colSection.VisibleIndex = 4
        Me.colSection.Width = 50
        '
        'colFormula
        '
        Me.colFormula.ColumnEdit = Me.FormulaRepositoryItemTextEdit
        Me.colFormula.FieldName = "Formula"
        Me.colFormula.Name = "colFormula"
        Me.colFormula.OptionsColumn.ReadOnly = True
        Me.colFormula.Visible = True
        Me.colFormula.VisibleIndex = 5
        Me.colFormula.Width = 153
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(782, 417)
        Me.SplitContainerControl1.SplitterPosition = 310
        Me.SplitContainerControl1.TabIndex = 2
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://toolservice.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'PrincipalRibbonPage
        '
        Me.PrincipalRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup})
        Me.PrincipalRibbonPage.Name = "PrincipalRibbonPage"
        Me.PrincipalRibbonPage.Text = "Principal"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.EditarLetrasBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.GuardarBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'EditarLetrasBarButtonItem
        '
        Me.EditarLetrasBarButtonItem.Caption = "Editar Letras y Fórmulas"
        Me.EditarLetrasBarButtonItem.Id = 9
        Me.EditarLetrasBarButtonItem.LargeImageIndex = 1
        Me.EditarLetrasBarButtonItem.Name = "EditarLetrasBarButtonItem"
        ToolTipTitleItem11.Text = "Editar Letras"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Permite modificar las letras de los campos numericos."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem11)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.EditarLetrasBarButtonItem.SuperTip = SuperToolTip6
        '
        'GuardarBarButtonItem
        '
        Me.GuardarBarButtonItem.Caption = "Guardar"
        Me.GuardarBarButtonItem.Id = 10
        Me.GuardarBarButtonItem.LargeImageIndex = 0
        Me.GuardarBarButtonItem.Name = "GuardarBarButtonItem"
        ToolTipTitleItem13.Text = "Guardar"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Guarda la configuración de las letras realizada en la edicion del grid."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem12)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.GuardarBarButtonItem.SuperTip = SuperToolTip7
        Me.GuardarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Rename.png")
        '
        'OrderRepositoryItemSpinEdit
        '
        Me.OrderRepositoryItemSpinEdit.AutoHeight = False
        Me.OrderRepositoryItemSpinEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.OrderRepositoryItemSpinEdit.IsFloatValue = False
        Me.OrderRepositoryItemSpinEdit.Mask.EditMask = "N00"
        Me.OrderRepositoryItemSpinEdit.Name = "OrderRepositoryItemSpinEdit"
        '
        'FormulaRepositoryItemTextEdit
        '
        Me.FormulaRepositoryItemTextEdit.AutoHeight = False
        Me.FormulaRepositoryItemTextEdit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FormulaRepositoryItemTextEdit.MaxLength = 50
        Me.FormulaRepositoryItemTextEdit.Name = "FormulaRepositoryItemTextEdit"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "FieldName"
        '
        'ColFieldName
        '
        Me.ColFieldName.Caption = "Campo"
        Me.ColFieldName.FieldName = "FieldName"
        Me.ColFieldName.Name = "ColFieldName"
        Me.ColFieldName.OptionsColumn.AllowEdit = False
        Me.ColFieldName.OptionsColumn.AllowFocus = False
        Me.ColFieldName.OptionsColumn.ReadOnly = True
        Me.ColFieldName.Visible = True
        Me.ColFieldName.VisibleIndex = 3
        Me.ColFieldName.Width = 64
        '
        'xEBC400012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC400012"
        Me.Text = "Formulaciones"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.NumberFieldsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtNumbers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFormulas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumberFieldsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LetterRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.FormulaFieldsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormulaFieldsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderRepositoryItemSpinEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormulaRepositoryItemTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dsFields As System.Data.DataSet
    Friend WithEvents dtNumbers As System.Data.DataTable
    Friend WithEvents NumberLetter As System.Data.DataColumn
    Friend WithEvents NumberDescription As System.Data.DataColumn
    Friend WithEvents dtFormulas As System.Data.DataTable
    Friend WithEvents FormulaOrder As System.Data.DataColumn
    Friend WithEvents FLetter As System.Data.DataColumn
    Friend WithEvents FDescription As System.Data.DataColumn
    Friend WithEvents FSection As System.Data.DataColumn
    Friend WithEvents FFormula As System.Data.DataColumn
    Friend WithEvents NumberFieldsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents NumberFieldsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FormulaFieldsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FormulaFieldsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colLetter1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOrder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLetter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSection As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFormula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents CampoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SeccionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents EditarLetrasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrincipalRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GuardarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LetterRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents OrderRepositoryItemSpinEdit As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents FormulaRepositoryItemTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents ColFieldName As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
