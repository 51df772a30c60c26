Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MigrateProjectsXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MigrateProjectsXtraUserControl))
        Me.ProductsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ProjectsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.OpcionesContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SeleccionarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeseleccionarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ImportarGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnProjectName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ImportGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.StatusImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DataGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.MessageGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ReloadSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ImportSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.ProductsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OpcionesContextMenuStrip.SuspendLayout()
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductsGridView
        '
        Me.ProductsGridView.GridControl = Me.ProjectsGridControl
        Me.ProductsGridView.Name = "ProductsGridView"
        Me.ProductsGridView.OptionsBehavior.Editable = False
        Me.ProductsGridView.OptionsFind.AllowFindPanel = False
        Me.ProductsGridView.OptionsView.ShowGroupPanel = False
        '
        'ProjectsGridControl
        '
        Me.ProjectsGridControl.ContextMenuStrip = Me.OpcionesContextMenuStrip
        Me.ProjectsGridControl.Location = New System.Drawing.Point(2, 2)
        Me.ProjectsGridControl.MainView = Me.ProjectsGridView
        Me.ProjectsGridControl.Name = "ProjectsGridControl"
        Me.ProjectsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3, Me.RepositoryItemImageComboBox1})
        Me.ProjectsGridControl.Size = New System.Drawing.Size(541, 261)
        Me.ProjectsGridControl.TabIndex = 4
        Me.ProjectsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectsGridView, Me.ProductsGridView})
        '
        'OpcionesContextMenuStrip
        '
        Me.OpcionesContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeleccionarTodosToolStripMenuItem, Me.DeseleccionarToolStripMenuItem})
        Me.OpcionesContextMenuStrip.Name = "OpcionesContextMenuStrip"
        Me.OpcionesContextMenuStrip.Size = New System.Drawing.Size(165, 48)
        '
        'SeleccionarTodosToolStripMenuItem
        '
        Me.SeleccionarTodosToolStripMenuItem.Name = "SeleccionarTodosToolStripMenuItem"
        Me.SeleccionarTodosToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SeleccionarTodosToolStripMenuItem.Text = "Marcar Todos"
        '
        'DeseleccionarToolStripMenuItem
        '
        Me.DeseleccionarToolStripMenuItem.Name = "DeseleccionarToolStripMenuItem"
        Me.DeseleccionarToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DeseleccionarToolStripMenuItem.Text = "Desmarcar Todos"
        '
        'ProjectsGridView
        '
        Me.ProjectsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ImportarGridColumn, Me.IdGridColumn, Me.GridColumnProjectName, Me.ImportGridColumn, Me.DataGridColumn, Me.MessageGridColumn})
        Me.ProjectsGridView.GridControl = Me.ProjectsGridControl
        Me.ProjectsGridView.Name = "ProjectsGridView"
        Me.ProjectsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectsGridView.OptionsSelection.CheckBoxSelectorField = "Import"
        Me.ProjectsGridView.OptionsSelection.MultiSelect = True
        Me.ProjectsGridView.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.ProjectsGridView.OptionsView.ShowGroupPanel = False
        Me.ProjectsGridView.OptionsView.ShowIndicator = False
        '
        'ImportarGridColumn
        '
        Me.ImportarGridColumn.Caption = "Importar"
        Me.ImportarGridColumn.ColumnEdit = Me.RepositoryItemCheckEdit3
        Me.ImportarGridColumn.FieldName = "Import"
        Me.ImportarGridColumn.Name = "ImportarGridColumn"
        Me.ImportarGridColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.ImportarGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.ImportarGridColumn.Visible = True
        Me.ImportarGridColumn.VisibleIndex = 0
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "PROJECTID"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 1
        Me.IdGridColumn.Width = 83
        '
        'GridColumnProjectName
        '
        Me.GridColumnProjectName.Caption = "Proyecto"
        Me.GridColumnProjectName.FieldName = "PROJECTNAME"
        Me.GridColumnProjectName.Name = "GridColumnProjectName"
        Me.GridColumnProjectName.OptionsColumn.AllowEdit = False
        Me.GridColumnProjectName.Visible = True
        Me.GridColumnProjectName.VisibleIndex = 2
        Me.GridColumnProjectName.Width = 241
        '
        'ImportGridColumn
        '
        Me.ImportGridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.ImportGridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ImportGridColumn.Caption = "¿Proyecto Importado?"
        Me.ImportGridColumn.FieldName = "ImportProject"
        Me.ImportGridColumn.Name = "ImportGridColumn"
        Me.ImportGridColumn.OptionsColumn.AllowEdit = False
        Me.ImportGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.ImportGridColumn.Visible = True
        Me.ImportGridColumn.VisibleIndex = 3
        Me.ImportGridColumn.Width = 168
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageComboBox1.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.RepositoryItemImageComboBox1.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 0, 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 1, 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 2, 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", 3, 3)})
        Me.RepositoryItemImageComboBox1.LargeImages = Me.StatusImageCollection
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        Me.RepositoryItemImageComboBox1.SmallImages = Me.StatusImageCollection
        '
        'StatusImageCollection
        '
        Me.StatusImageCollection.ImageStream = CType(resources.GetObject("StatusImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.StatusImageCollection.Images.SetKeyName(0, "warning_16x16.png")
        Me.StatusImageCollection.Images.SetKeyName(1, "apply_16x16.png")
        Me.StatusImageCollection.Images.SetKeyName(2, "cancel_16x16.png")
        Me.StatusImageCollection.Images.SetKeyName(3, "download_16x16.png")
        '
        'DataGridColumn
        '
        Me.DataGridColumn.AppearanceCell.Options.UseTextOptions = True
        Me.DataGridColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DataGridColumn.Caption = "¿Usuarios Importados?"
        Me.DataGridColumn.FieldName = "ImportData"
        Me.DataGridColumn.Name = "DataGridColumn"
        Me.DataGridColumn.OptionsColumn.AllowEdit = False
        Me.DataGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        Me.DataGridColumn.Visible = True
        Me.DataGridColumn.VisibleIndex = 4
        Me.DataGridColumn.Width = 163
        '
        'MessageGridColumn
        '
        Me.MessageGridColumn.Caption = "Mensaje"
        Me.MessageGridColumn.FieldName = "ImportMessage"
        Me.MessageGridColumn.Name = "MessageGridColumn"
        Me.MessageGridColumn.OptionsColumn.AllowEdit = False
        Me.MessageGridColumn.Visible = True
        Me.MessageGridColumn.VisibleIndex = 5
        Me.MessageGridColumn.Width = 303
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ReloadSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.ImportSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.ProjectsGridControl)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(592, 20, 650, 400)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(545, 299)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ReloadSimpleButton
        '
        Me.ReloadSimpleButton.ImageOptions.Image = My.Resources.reload_24
        Me.ReloadSimpleButton.Location = New System.Drawing.Point(2, 267)
        Me.ReloadSimpleButton.Name = "ReloadSimpleButton"
        Me.ReloadSimpleButton.Size = New System.Drawing.Size(80, 30)
        Me.ReloadSimpleButton.StyleController = Me.LayoutControl1
        Me.ReloadSimpleButton.TabIndex = 6
        Me.ReloadSimpleButton.Text = "Recargar"
        '
        'ImportSimpleButton
        '
        Me.ImportSimpleButton.ImageOptions.Image = CType(resources.GetObject("ImportSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.ImportSimpleButton.Location = New System.Drawing.Point(455, 267)
        Me.ImportSimpleButton.Name = "ImportSimpleButton"
        Me.ImportSimpleButton.Size = New System.Drawing.Size(88, 30)
        Me.ImportSimpleButton.StyleController = Me.LayoutControl1
        Me.ImportSimpleButton.TabIndex = 5
        Me.ImportSimpleButton.Text = "Importar"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(545, 299)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ProjectsGridControl
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(545, 265)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ImportSimpleButton
        Me.LayoutControlItem2.Location = New System.Drawing.Point(453, 265)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(92, 34)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ReloadSimpleButton
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 265)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(84, 34)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(84, 265)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(369, 34)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'MigrateProjectsXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "MigrateProjectsXtraUserControl"
        Me.Size = New System.Drawing.Size(545, 299)
        CType(Me.ProductsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OpcionesContextMenuStrip.ResumeLayout(False)
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImportSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ProjectsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProjectsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnProjectName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DataGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MessageGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImportGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents StatusImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ReloadSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImportarGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents OpcionesContextMenuStrip As ContextMenuStrip
    Friend WithEvents SeleccionarTodosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeseleccionarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProductsGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
