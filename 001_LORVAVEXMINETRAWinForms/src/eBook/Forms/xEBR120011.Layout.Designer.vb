Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR120011

    ' The designer body of this form was not in the sources: this InitializeComponent creates the
    ' wizard the code declares, one page per step, and lays each page out plainly.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ReportWizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.SeleccionDeBooksWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MasterBookSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DeleteBookSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AddBookSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MasterBookTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ComplementaryTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IdTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.BookTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.IdComplementaryTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.BookCaomplementaryTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RelationshipsWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.FilterSelectionWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.FilterGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.FilterSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SelectFieldsGridWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GraficWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.FieldSelectionSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.FieldsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FieldsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.FilterBloquGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FilterCampoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FilterAliasGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FilterOrdenGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.UpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FormulaSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GraphicGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.QueryMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.GraficoXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PreviewWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.SaveReportWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.PreviewGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PreviewGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.BookRelationsXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookRelationsXtraUserControl()
        Me.CommonTemplatesSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CommonTemplatesLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReportNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReportDataSet1 = New eBook.Reports.ReportsDataSet()
        Me.SelectBookXtraUserControl1 = New Controls.SelectBookXtraUserControl()
        Me.BuildFiltersXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.BuildFiltersXtraUserControl()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ActualizarPorChkCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ActualizarXChkLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SuspendLayout()
        Me.ReportWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.SeleccionDeBooksWizardPage, Me.RelationshipsWizardPage, Me.FilterSelectionWizardPage, Me.SelectFieldsGridWizardPage, Me.GraficWizardPage, Me.PreviewWizardPage, Me.SaveReportWizardPage, Me.CompletionWizardPage1})
        Me.ReportWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Controls.Add(Me.ReportWizardControl)
        Me.WelcomeWizardPage1.Text = "Asistente de reportes"
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.SeleccionDeBooksWizardPage.Text = "Selección de books"
        Me.SeleccionDeBooksWizardPage.DescriptionText = "Elija el book maestro y los books complementarios del reporte."
        Me.SeleccionDeBooksWizardPage.Name = "SeleccionDeBooksWizardPage"
        Me.RelationshipsWizardPage.Text = "Relaciones"
        Me.RelationshipsWizardPage.DescriptionText = "Indique el campo que relaciona cada book complementario con el maestro."
        Me.RelationshipsWizardPage.Name = "RelationshipsWizardPage"
        Me.FilterSelectionWizardPage.Text = "Filtros"
        Me.FilterSelectionWizardPage.DescriptionText = "Doble clic en un campo para agregar un filtro."
        Me.FilterSelectionWizardPage.Name = "FilterSelectionWizardPage"
        Me.SelectFieldsGridWizardPage.Text = "Campos"
        Me.SelectFieldsGridWizardPage.DescriptionText = "Marque los campos que mostrará el reporte."
        Me.SelectFieldsGridWizardPage.Name = "SelectFieldsGridWizardPage"
        Me.GraficWizardPage.Text = "Consulta"
        Me.GraficWizardPage.DescriptionText = "Books del reporte y la consulta que se generó."
        Me.GraficWizardPage.Name = "GraficWizardPage"
        Me.PreviewWizardPage.Text = "Vista previa"
        Me.PreviewWizardPage.DescriptionText = "Primeros renglones del reporte."
        Me.PreviewWizardPage.Name = "PreviewWizardPage"
        Me.SaveReportWizardPage.Text = "Guardar"
        Me.SaveReportWizardPage.DescriptionText = "Nombre y descripción del reporte."
        Me.SaveReportWizardPage.Name = "SaveReportWizardPage"
        Me.CompletionWizardPage1.Text = "Reporte terminado"
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.GroupControl1.Text = "Books"
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl1.Width = 360
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.GroupControl1)
        Me.SelectBookXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Controls.Add(Me.SelectBookXtraUserControl1)
        Me.MasterBookSimpleButton.Text = "Maestro >"
        Me.MasterBookSimpleButton.Location = New System.Drawing.Point(370, 20)
        Me.MasterBookSimpleButton.Size = New System.Drawing.Size(110, 23)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.MasterBookSimpleButton)
        Me.AddBookSimpleButton.Text = "Agregar >"
        Me.AddBookSimpleButton.Location = New System.Drawing.Point(370, 50)
        Me.AddBookSimpleButton.Size = New System.Drawing.Size(110, 23)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.AddBookSimpleButton)
        Me.DeleteBookSimpleButton.Text = "< Quitar"
        Me.DeleteBookSimpleButton.Location = New System.Drawing.Point(370, 80)
        Me.DeleteBookSimpleButton.Size = New System.Drawing.Size(110, 23)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.DeleteBookSimpleButton)
        Me.CommonTemplatesSimpleButton.Text = "Plantillas comunes"
        Me.CommonTemplatesSimpleButton.Location = New System.Drawing.Point(370, 110)
        Me.CommonTemplatesSimpleButton.Size = New System.Drawing.Size(110, 23)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.CommonTemplatesSimpleButton)
        Me.MasterBookTreeList.Location = New System.Drawing.Point(490, 10)
        Me.MasterBookTreeList.Size = New System.Drawing.Size(300, 90)
        Me.MasterBookTreeList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.MasterBookTreeList)
        Me.ComplementaryTreeList.Location = New System.Drawing.Point(490, 110)
        Me.ComplementaryTreeList.Size = New System.Drawing.Size(300, 220)
        Me.ComplementaryTreeList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeleccionDeBooksWizardPage.Controls.Add(Me.ComplementaryTreeList)
        Me.MasterBookTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.IdTreeListColumn, Me.BookTreeListColumn})
        Me.IdTreeListColumn.Caption = "Id"
        Me.IdTreeListColumn.Visible = True
        Me.BookTreeListColumn.Caption = "Book"
        Me.BookTreeListColumn.Visible = True
        Me.MasterBookTreeList.OptionsBehavior.Editable = False
        Me.ComplementaryTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.IdComplementaryTreeListColumn, Me.BookCaomplementaryTreeListColumn})
        Me.IdComplementaryTreeListColumn.Caption = "Id"
        Me.IdComplementaryTreeListColumn.Visible = True
        Me.BookCaomplementaryTreeListColumn.Caption = "Book"
        Me.BookCaomplementaryTreeListColumn.Visible = True
        Me.ComplementaryTreeList.OptionsBehavior.Editable = False
        Me.BookRelationsXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RelationshipsWizardPage.Controls.Add(Me.BookRelationsXtraUserControl1)
        Me.FilterGroupControl.Text = "Campos y filtros"
        Me.FilterGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterSelectionWizardPage.Controls.Add(Me.FilterGroupControl)
        Me.FilterSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterSplitContainerControl.SplitterPosition = 300
        Me.FilterGroupControl.Controls.Add(Me.FilterSplitContainerControl)
        Me.FilterSplitContainerControl.Panel2.Controls.Add(Me.GroupControl2)
        Me.GroupControl2.Text = "Filtros"
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BuildFiltersXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Controls.Add(Me.BuildFiltersXtraUserControl1)
        Me.GroupControl3.Text = "Campos del reporte"
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectFieldsGridWizardPage.Controls.Add(Me.GroupControl3)
        Me.FieldSelectionSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldSelectionSplitContainerControl.SplitterPosition = 300
        Me.GroupControl3.Controls.Add(Me.FieldSelectionSplitContainerControl)
        Me.FieldSelectionSplitContainerControl.Panel2.Controls.Add(Me.FieldsGridControl)
        Me.FieldSelectionSplitContainerControl.Panel2.Controls.Add(Me.PanelControl1)
        Me.FieldsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FieldsGridControl.MainView = Me.FieldsGridView
        Me.FieldsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FieldsGridView})
        Me.FieldsGridView.GridControl = Me.FieldsGridControl
        Me.FieldsGridView.OptionsView.ShowGroupPanel = False
        Me.FieldsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.FilterBloquGridColumn, Me.FilterCampoGridColumn, Me.FilterAliasGridColumn, Me.FilterOrdenGridColumn})
        Me.FilterBloquGridColumn.FieldName = "NOMBLOQUE"
        Me.FilterBloquGridColumn.Caption = "Book"
        Me.FilterBloquGridColumn.Visible = True
        Me.FilterBloquGridColumn.OptionsColumn.AllowEdit = False
        Me.FilterCampoGridColumn.FieldName = "CAMPO"
        Me.FilterCampoGridColumn.Caption = "Campo"
        Me.FilterCampoGridColumn.Visible = True
        Me.FilterCampoGridColumn.OptionsColumn.AllowEdit = False
        Me.FilterAliasGridColumn.FieldName = "ALIAS"
        Me.FilterAliasGridColumn.Caption = "Alias"
        Me.FilterAliasGridColumn.Visible = True
        Me.FilterAliasGridColumn.OptionsColumn.AllowEdit = True
        Me.FilterOrdenGridColumn.FieldName = "ORDEN"
        Me.FilterOrdenGridColumn.Caption = "Orden"
        Me.FilterOrdenGridColumn.Visible = True
        Me.FilterOrdenGridColumn.OptionsColumn.AllowEdit = False
        Me.FilterOrdenGridColumn.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl1.Width = 100
        Me.UpSimpleButton.Text = "Subir"
        Me.UpSimpleButton.Location = New System.Drawing.Point(10, 10)
        Me.UpSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.PanelControl1.Controls.Add(Me.UpSimpleButton)
        Me.DownSimpleButton.Text = "Bajar"
        Me.DownSimpleButton.Location = New System.Drawing.Point(10, 40)
        Me.DownSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.PanelControl1.Controls.Add(Me.DownSimpleButton)
        Me.FormulaSimpleButton.Text = "Fórmula"
        Me.FormulaSimpleButton.Location = New System.Drawing.Point(10, 70)
        Me.FormulaSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.PanelControl1.Controls.Add(Me.FormulaSimpleButton)
        Me.GraphicGroupControl.Text = "Books y consulta"
        Me.GraphicGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraficWizardPage.Controls.Add(Me.GraphicGroupControl)
        Me.GraficoXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GraphicGroupControl.Controls.Add(Me.GraficoXtraScrollableControl)
        Me.QueryMemoEdit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.QueryMemoEdit.Height = 80
        Me.GraphicGroupControl.Controls.Add(Me.QueryMemoEdit)
        Me.QueryMemoEdit.Properties.ReadOnly = True
        Me.GroupControl5.Text = "Vista previa"
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewWizardPage.Controls.Add(Me.GroupControl5)
        Me.PreviewGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Controls.Add(Me.PreviewGridControl)
        Me.PreviewGridControl.MainView = Me.PreviewGridView
        Me.PreviewGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PreviewGridView})
        Me.PreviewGridView.GridControl = Me.PreviewGridControl
        Me.PreviewGridView.OptionsBehavior.Editable = False
        Me.GroupControl6.Text = "Reporte"
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SaveReportWizardPage.Controls.Add(Me.GroupControl6)
        Me.GroupControl6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Nombre:", .Location = New System.Drawing.Point(12, 33), .AutoSize = True})
        Me.ReportNameTextEdit.Location = New System.Drawing.Point(120, 30)
        Me.ReportNameTextEdit.Size = New System.Drawing.Size(400, 20)
        Me.GroupControl6.Controls.Add(Me.ReportNameTextEdit)
        Me.GroupControl6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Descripción:", .Location = New System.Drawing.Point(12, 63), .AutoSize = True})
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(120, 60)
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(400, 20)
        Me.GroupControl6.Controls.Add(Me.DescriptionTextEdit)
        Me.ActualizarPorChkCheckEdit.Location = New System.Drawing.Point(120, 90)
        Me.ActualizarPorChkCheckEdit.Size = New System.Drawing.Size(400, 20)
        Me.GroupControl6.Controls.Add(Me.ActualizarPorChkCheckEdit)
        Me.ActualizarPorChkCheckEdit.Properties.Caption = "Actualizar por Chk"
        Me.ActualizarXChkLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Name = "xEBR120011"
        Me.Text = "Asistente de reportes"
        Me.ResumeLayout(False)
    End Sub

    Private components As System.ComponentModel.IContainer
End Class
End Namespace
