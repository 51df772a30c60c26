Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SelectTemplateXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectTemplateXtraUserControl))
        Me.TemplatesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.TemplatesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TemplateTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TemplateTypesRepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.TemplatesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplatesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplateTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TemplatesGridControl
        '
        Me.TemplatesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TemplatesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.TemplatesGridControl.MainView = Me.TemplatesGridView
        Me.TemplatesGridControl.Name = "TemplatesGridControl"
        Me.TemplatesGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.TemplateTypesRepositoryItemImageComboBox})
        Me.TemplatesGridControl.Size = New System.Drawing.Size(325, 366)
        Me.TemplatesGridControl.TabIndex = 1
        Me.TemplatesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TemplatesGridView})
        '
        'TemplatesGridView
        '
        Me.TemplatesGridView.Appearance.GroupButton.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TemplatesGridView.Appearance.GroupButton.Options.UseFont = True
        Me.TemplatesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.TemplateTypeGridColumn})
        Me.TemplatesGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.TemplatesGridView.GridControl = Me.TemplatesGridControl
        Me.TemplatesGridView.GroupCount = 1
        Me.TemplatesGridView.GroupPanelText = "Arrastre una columna aqui, si desesa agrupar en base a esa columna."
        Me.TemplatesGridView.Name = "TemplatesGridView"
        Me.TemplatesGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TemplatesGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TemplatesGridView.OptionsBehavior.Editable = False
        Me.TemplatesGridView.OptionsBehavior.ReadOnly = True
        Me.TemplatesGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TemplatesGridView.OptionsView.RowAutoHeight = True
        Me.TemplatesGridView.OptionsView.ShowGroupPanel = False
        Me.TemplatesGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.TemplateTypeGridColumn, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.NameGridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "cve_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 67
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "desc_doc"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        Me.NameGridColumn.Width = 237
        '
        'TemplateTypeGridColumn
        '
        Me.TemplateTypeGridColumn.Caption = "Tipo"
        Me.TemplateTypeGridColumn.ColumnEdit = Me.TemplateTypesRepositoryItemImageComboBox
        Me.TemplateTypeGridColumn.FieldName = "tipo_doc"
        Me.TemplateTypeGridColumn.Name = "TemplateTypeGridColumn"
        Me.TemplateTypeGridColumn.Visible = True
        Me.TemplateTypeGridColumn.VisibleIndex = 3
        '
        'TemplateTypesRepositoryItemImageComboBox
        '
        Me.TemplateTypesRepositoryItemImageComboBox.AutoHeight = False
        Me.TemplateTypesRepositoryItemImageComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TemplateTypesRepositoryItemImageComboBox.Name = "TemplateTypesRepositoryItemImageComboBox"
        Me.TemplateTypesRepositoryItemImageComboBox.SmallImages = Me.SmallImageCollection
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
        'SelectTemplateXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TemplatesGridControl)
        Me.Name = "SelectTemplateXtraUserControl"
        Me.Size = New System.Drawing.Size(325, 366)
        CType(Me.TemplatesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplatesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplateTypesRepositoryItemImageComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TemplatesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TemplatesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TemplateTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TemplateTypesRepositoryItemImageComboBox As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
End Class
End Namespace
