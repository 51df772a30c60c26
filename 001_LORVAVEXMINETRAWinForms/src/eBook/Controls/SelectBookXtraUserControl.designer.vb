Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectBookXtraUserControl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectBookXtraUserControl))
        Me.BooksGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BooksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookTypesRepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.TemplateIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.BooksGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BooksGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BooksGridControl
        '
        Me.BooksGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BooksGridControl.Location = New System.Drawing.Point(0, 0)
        Me.BooksGridControl.MainView = Me.BooksGridView
        Me.BooksGridControl.Name = "BooksGridControl"
        Me.BooksGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.BookTypesRepositoryItemImageComboBox})
        Me.BooksGridControl.Size = New System.Drawing.Size(292, 324)
        Me.BooksGridControl.TabIndex = 0
        Me.BooksGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BooksGridView})
        '
        'BooksGridView
        '
        Me.BooksGridView.Appearance.GroupButton.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.BooksGridView.Appearance.GroupButton.Options.UseFont = True
        Me.BooksGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.DescriptionGridColumn, Me.BookTypeGridColumn, Me.TemplateIdGridColumn})
        Me.BooksGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.BooksGridView.GridControl = Me.BooksGridControl
        Me.BooksGridView.GroupCount = 1
        Me.BooksGridView.GroupPanelText = "Arrastre una columna aqui, si desesa agrupar en base a esa columna."
        Me.BooksGridView.Name = "BooksGridView"
        Me.BooksGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BooksGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.BooksGridView.OptionsBehavior.Editable = False
        Me.BooksGridView.OptionsBehavior.ReadOnly = True
        Me.BooksGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.BooksGridView.OptionsView.RowAutoHeight = True
        Me.BooksGridView.OptionsView.ShowGroupPanel = False
        Me.BooksGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.BookTypeGridColumn, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.NameGridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "cve_bloq"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "des_bloq"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "des_bloq", "Registros {0}")})
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "nom_largo"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 2
        '
        'BookTypeGridColumn
        '
        Me.BookTypeGridColumn.Caption = "Tipo"
        Me.BookTypeGridColumn.ColumnEdit = Me.BookTypesRepositoryItemImageComboBox
        Me.BookTypeGridColumn.FieldName = "booktype"
        Me.BookTypeGridColumn.Name = "BookTypeGridColumn"
        Me.BookTypeGridColumn.Visible = True
        Me.BookTypeGridColumn.VisibleIndex = 3
        '
        'BookTypesRepositoryItemImageComboBox
        '
        Me.BookTypesRepositoryItemImageComboBox.AutoHeight = False
        Me.BookTypesRepositoryItemImageComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookTypesRepositoryItemImageComboBox.Name = "BookTypesRepositoryItemImageComboBox"
        Me.BookTypesRepositoryItemImageComboBox.SmallImages = Me.SmallImageCollection
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "Bulb On.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "ExcelIcon64.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "Favorites.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "Group.png")
        Me.SmallImageCollection.Images.SetKeyName(4, "Hard Drive.png")
        Me.SmallImageCollection.Images.SetKeyName(5, "Symbol New.png")
        Me.SmallImageCollection.Images.SetKeyName(6, "Symbol Stop 2.png")
        Me.SmallImageCollection.Images.SetKeyName(7, "Symbol Warning .png")
        Me.SmallImageCollection.Images.SetKeyName(8, "Time 2.png")
        Me.SmallImageCollection.Images.SetKeyName(9, "Tutorial 2.png")
        Me.SmallImageCollection.Images.SetKeyName(10, "Find.png")
        '
        'TemplateIdGridColumn
        '
        Me.TemplateIdGridColumn.Caption = "IdPlantilla"
        Me.TemplateIdGridColumn.FieldName = "cve_doc"
        Me.TemplateIdGridColumn.Name = "TemplateIdGridColumn"
        '
        'SelectBookXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BooksGridControl)
        Me.Name = "SelectBookXtraUserControl"
        Me.Size = New System.Drawing.Size(292, 324)
        CType(Me.BooksGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BooksGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents BooksGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents BookTypesRepositoryItemImageComboBox As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents TemplateIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents BooksGridControl As DevExpress.XtraGrid.GridControl

End Class
End Namespace
