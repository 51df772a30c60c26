<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBW100010
  Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

  'Form reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Requerido por el Diseñador de Windows Forms
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBW100010))
    Dim EditorButtonImageOptions7 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
    Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
    Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
    Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
    Dim SerializableAppearanceObject11 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
    Me.TreeListColumn5 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn6 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.OptionTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.IDTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn7 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn8 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.UpdateProjectWizardControl = New DevExpress.XtraWizard.WizardControl()
    Me.UpdateProyectWizardPage = New DevExpress.XtraWizard.WelcomeWizardPage()
    Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
    Me.ProjectsWizardPage = New DevExpress.XtraWizard.WizardPage()
    Me.ProjectsGridControl = New DevExpress.XtraGrid.GridControl()
    Me.ProjectsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.CompletionWizardPage2 = New DevExpress.XtraWizard.CompletionWizardPage()
    Me.MemoEdit2 = New DevExpress.XtraEditors.MemoEdit()
    Me.RibbonWizardPage = New DevExpress.XtraWizard.WizardPage()
    Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
    Me.OverWriteRibbonCheckEdit = New DevExpress.XtraEditors.CheckEdit()
    Me.NewRibbonTreeList = New DevExpress.XtraTreeList.TreeList()
    Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.OldRibbonTreeList = New DevExpress.XtraTreeList.TreeList()
    Me.TreeListColumn9 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn10 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.NewRibbonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.MenusWizardPage = New DevExpress.XtraWizard.WizardPage()
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.OverWriteMenuCheckEdit = New DevExpress.XtraEditors.CheckEdit()
    Me.MenuTreeList = New DevExpress.XtraTreeList.TreeList()
    Me.TreeListColumn11 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn12 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.MenuDestinoTreeList = New DevExpress.XtraTreeList.TreeList()
    Me.TreeListColumn13 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.TreeListColumn14 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.NewMenuLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.ImportWizardPage = New DevExpress.XtraWizard.WizardPage()
    Me.ProgressGridControl = New DevExpress.XtraGrid.GridControl()
    Me.ProgressGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.PasosGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.ProjectGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.DescripcionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.AvanceGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.PorcentajeRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
    Me.EstatusGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
    Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
    Me.ConfirmWizardPage = New DevExpress.XtraWizard.WizardPage()
    Me.MemoEdit3 = New DevExpress.XtraEditors.MemoEdit()
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ClientPanel.SuspendLayout()
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UpdateProjectWizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UpdateProjectWizardControl.SuspendLayout()
    Me.UpdateProyectWizardPage.SuspendLayout()
    CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ProjectsWizardPage.SuspendLayout()
    CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CompletionWizardPage2.SuspendLayout()
    CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.RibbonWizardPage.SuspendLayout()
    CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl2.SuspendLayout()
    CType(Me.OverWriteRibbonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NewRibbonTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.OldRibbonTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NewRibbonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.MenusWizardPage.SuspendLayout()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.OverWriteMenuCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MenuTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MenuDestinoTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NewMenuLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ImportWizardPage.SuspendLayout()
    CType(Me.ProgressGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ProgressGridView, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PorcentajeRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ConfirmWizardPage.SuspendLayout()
    CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'RibbonControl
    '
    Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
    '
    '
    '
    Me.RibbonControl.ExpandCollapseItem.Id = 0
    Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.RibbonControl.SearchEditItem.EditWidth = 150
    Me.RibbonControl.SearchEditItem.Id = -5000
    Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
    Me.RibbonControl.Size = New System.Drawing.Size(800, 58)
    Me.RibbonControl.Toolbar.ShowCustomizeItem = False
    '
    'ClientPanel
    '
    Me.ClientPanel.Controls.Add(Me.UpdateProjectWizardControl)
    Me.ClientPanel.Size = New System.Drawing.Size(800, 419)
    '
    'GeneralSmallImageCollection
    '
    Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
    Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
    '
    'TreeListColumn5
    '
    Me.TreeListColumn5.Caption = "Descripión"
    Me.TreeListColumn5.FieldName = "Description"
    Me.TreeListColumn5.Name = "TreeListColumn5"
    Me.TreeListColumn5.Visible = True
    Me.TreeListColumn5.VisibleIndex = 0
    '
    'TreeListColumn6
    '
    Me.TreeListColumn6.Caption = "ID"
    Me.TreeListColumn6.FieldName = "Id"
    Me.TreeListColumn6.Name = "TreeListColumn6"
    '
    'TreeListColumn3
    '
    Me.TreeListColumn3.Caption = "Descripión"
    Me.TreeListColumn3.FieldName = "Description"
    Me.TreeListColumn3.Name = "TreeListColumn3"
    Me.TreeListColumn3.Visible = True
    Me.TreeListColumn3.VisibleIndex = 0
    '
    'TreeListColumn4
    '
    Me.TreeListColumn4.Caption = "ID"
    Me.TreeListColumn4.FieldName = "ParentId"
    Me.TreeListColumn4.Name = "TreeListColumn4"
    '
    'OptionTreeListColumn
    '
    Me.OptionTreeListColumn.Caption = "Descripión"
    Me.OptionTreeListColumn.FieldName = "Option"
    Me.OptionTreeListColumn.Name = "OptionTreeListColumn"
    Me.OptionTreeListColumn.Visible = True
    Me.OptionTreeListColumn.VisibleIndex = 0
    '
    'IDTreeListColumn
    '
    Me.IDTreeListColumn.Caption = "ID"
    Me.IDTreeListColumn.FieldName = "ID"
    Me.IDTreeListColumn.Name = "IDTreeListColumn"
    '
    'TreeListColumn7
    '
    Me.TreeListColumn7.Caption = "Descripión"
    Me.TreeListColumn7.FieldName = "Option"
    Me.TreeListColumn7.Name = "TreeListColumn7"
    Me.TreeListColumn7.Visible = True
    Me.TreeListColumn7.VisibleIndex = 0
    '
    'TreeListColumn8
    '
    Me.TreeListColumn8.Caption = "ID"
    Me.TreeListColumn8.FieldName = "ID"
    Me.TreeListColumn8.Name = "TreeListColumn8"
    '
    'UpdateProjectWizardControl
    '
    Me.UpdateProjectWizardControl.AllowHtmlText = True
    Me.UpdateProjectWizardControl.Controls.Add(Me.UpdateProyectWizardPage)
    Me.UpdateProjectWizardControl.Controls.Add(Me.ProjectsWizardPage)
    Me.UpdateProjectWizardControl.Controls.Add(Me.CompletionWizardPage2)
    Me.UpdateProjectWizardControl.Controls.Add(Me.RibbonWizardPage)
    Me.UpdateProjectWizardControl.Controls.Add(Me.MenusWizardPage)
    Me.UpdateProjectWizardControl.Controls.Add(Me.ImportWizardPage)
    Me.UpdateProjectWizardControl.Controls.Add(Me.ConfirmWizardPage)
    Me.UpdateProjectWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
    Me.UpdateProjectWizardControl.Name = "UpdateProjectWizardControl"
    Me.UpdateProjectWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.UpdateProyectWizardPage, Me.ProjectsWizardPage, Me.MenusWizardPage, Me.RibbonWizardPage, Me.ConfirmWizardPage, Me.ImportWizardPage, Me.CompletionWizardPage2})
    Me.UpdateProjectWizardControl.Size = New System.Drawing.Size(800, 419)
    Me.UpdateProjectWizardControl.Text = "Actualización de Proyecto"
    Me.UpdateProjectWizardControl.WizardStyle = DevExpress.XtraWizard.WizardStyle.WizardAero
    '
    'UpdateProyectWizardPage
    '
    Me.UpdateProyectWizardPage.Controls.Add(Me.MemoEdit1)
    Me.UpdateProyectWizardPage.IntroductionText = resources.GetString("UpdateProyectWizardPage.IntroductionText")
    Me.UpdateProyectWizardPage.Name = "UpdateProyectWizardPage"
    Me.UpdateProyectWizardPage.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.UpdateProyectWizardPage.Size = New System.Drawing.Size(740, 252)
    '
    'MemoEdit1
    '
    Me.MemoEdit1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MemoEdit1.EditValue = resources.GetString("MemoEdit1.EditValue")
    Me.MemoEdit1.Location = New System.Drawing.Point(0, 0)
    Me.MemoEdit1.MenuManager = Me.RibbonControl
    Me.MemoEdit1.Name = "MemoEdit1"
    Me.MemoEdit1.Properties.Appearance.BackColor = System.Drawing.Color.White
    Me.MemoEdit1.Properties.Appearance.Options.UseBackColor = True
    Me.MemoEdit1.Properties.ReadOnly = True
    Me.MemoEdit1.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.MemoEdit1.Size = New System.Drawing.Size(740, 252)
    Me.MemoEdit1.TabIndex = 0
    '
    'ProjectsWizardPage
    '
    Me.ProjectsWizardPage.Controls.Add(Me.ProjectsGridControl)
    Me.ProjectsWizardPage.Name = "ProjectsWizardPage"
    Me.ProjectsWizardPage.Size = New System.Drawing.Size(740, 252)
    Me.ProjectsWizardPage.Text = "Seleccione el proyecto para actualizar"
    '
    'ProjectsGridControl
    '
    Me.ProjectsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ProjectsGridControl.Location = New System.Drawing.Point(0, 0)
    Me.ProjectsGridControl.MainView = Me.ProjectsGridView
    Me.ProjectsGridControl.MenuManager = Me.RibbonControl
    Me.ProjectsGridControl.Name = "ProjectsGridControl"
    Me.ProjectsGridControl.Size = New System.Drawing.Size(740, 252)
    Me.ProjectsGridControl.TabIndex = 0
    Me.ProjectsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectsGridView})
    '
    'ProjectsGridView
    '
    Me.ProjectsGridView.GridControl = Me.ProjectsGridControl
    Me.ProjectsGridView.Name = "ProjectsGridView"
    Me.ProjectsGridView.OptionsBehavior.Editable = False
    Me.ProjectsGridView.OptionsBehavior.ReadOnly = True
    Me.ProjectsGridView.OptionsFind.AlwaysVisible = True
    Me.ProjectsGridView.OptionsSelection.MultiSelect = True
    Me.ProjectsGridView.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
    Me.ProjectsGridView.OptionsView.ShowGroupPanel = False
    Me.ProjectsGridView.OptionsView.ShowViewCaption = True
    Me.ProjectsGridView.ViewCaption = "Lista de proyectos"
    '
    'CompletionWizardPage2
    '
    Me.CompletionWizardPage2.AllowBack = False
    Me.CompletionWizardPage2.Controls.Add(Me.MemoEdit2)
    Me.CompletionWizardPage2.Name = "CompletionWizardPage2"
    Me.CompletionWizardPage2.Size = New System.Drawing.Size(740, 252)
    '
    'MemoEdit2
    '
    Me.MemoEdit2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MemoEdit2.EditValue = "Tu proyecto ha sido actualizado satisfactoriamente. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Al finalizar este asistente puedes iniciar a utili" &
    "zar Minetra haciendo click sobre el acceso directo. "
    Me.MemoEdit2.Location = New System.Drawing.Point(0, 0)
    Me.MemoEdit2.MenuManager = Me.RibbonControl
    Me.MemoEdit2.Name = "MemoEdit2"
    Me.MemoEdit2.Properties.Appearance.BackColor = System.Drawing.Color.White
    Me.MemoEdit2.Properties.Appearance.Options.UseBackColor = True
    Me.MemoEdit2.Properties.ReadOnly = True
    Me.MemoEdit2.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.MemoEdit2.Size = New System.Drawing.Size(740, 252)
    Me.MemoEdit2.TabIndex = 0
    '
    'RibbonWizardPage
    '
    Me.RibbonWizardPage.Controls.Add(Me.LayoutControl2)
    Me.RibbonWizardPage.Name = "RibbonWizardPage"
    Me.RibbonWizardPage.Size = New System.Drawing.Size(740, 252)
    Me.RibbonWizardPage.Text = "Accesos rápidos a importar"
    '
    'LayoutControl2
    '
    Me.LayoutControl2.Controls.Add(Me.OverWriteRibbonCheckEdit)
    Me.LayoutControl2.Controls.Add(Me.NewRibbonTreeList)
    Me.LayoutControl2.Controls.Add(Me.OldRibbonTreeList)
    Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControl2.Name = "LayoutControl2"
    Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
    Me.LayoutControl2.Root = Me.LayoutControlGroup2
    Me.LayoutControl2.Size = New System.Drawing.Size(740, 252)
    Me.LayoutControl2.TabIndex = 0
    Me.LayoutControl2.Text = "LayoutControl2"
    '
    'OverWriteRibbonCheckEdit
    '
    Me.OverWriteRibbonCheckEdit.EditValue = True
    Me.OverWriteRibbonCheckEdit.Location = New System.Drawing.Point(2, 2)
    Me.OverWriteRibbonCheckEdit.MenuManager = Me.RibbonControl
    Me.OverWriteRibbonCheckEdit.Name = "OverWriteRibbonCheckEdit"
    Me.OverWriteRibbonCheckEdit.Properties.Caption = "Sobreescribir"
    Me.OverWriteRibbonCheckEdit.Size = New System.Drawing.Size(736, 20)
    Me.OverWriteRibbonCheckEdit.StyleController = Me.LayoutControl2
    Me.OverWriteRibbonCheckEdit.TabIndex = 23
    '
    'NewRibbonTreeList
    '
    Me.NewRibbonTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn2})
    Me.NewRibbonTreeList.Cursor = System.Windows.Forms.Cursors.Default
    Me.NewRibbonTreeList.Location = New System.Drawing.Point(372, 26)
    Me.NewRibbonTreeList.Name = "NewRibbonTreeList"
    Me.NewRibbonTreeList.BeginUnboundLoad()
    Me.NewRibbonTreeList.AppendNode(New Object() {"Folder", "Id"}, -1, 0, -1, -1)
    Me.NewRibbonTreeList.AppendNode(New Object() {"Opcion", "ParentId"}, 0, 1, -1, 3)
    Me.NewRibbonTreeList.EndUnboundLoad()
    Me.NewRibbonTreeList.OptionsBehavior.Editable = False
    Me.NewRibbonTreeList.OptionsView.ShowCaption = True
    Me.NewRibbonTreeList.OptionsView.ShowHorzLines = False
    Me.NewRibbonTreeList.OptionsView.ShowIndicator = False
    Me.NewRibbonTreeList.OptionsView.ShowVertLines = False
    Me.NewRibbonTreeList.Size = New System.Drawing.Size(366, 224)
    Me.NewRibbonTreeList.TabIndex = 22
    '
    'TreeListColumn1
    '
    Me.TreeListColumn1.Caption = "Descripión"
    Me.TreeListColumn1.FieldName = "Description"
    Me.TreeListColumn1.Name = "TreeListColumn1"
    Me.TreeListColumn1.Visible = True
    Me.TreeListColumn1.VisibleIndex = 0
    '
    'TreeListColumn2
    '
    Me.TreeListColumn2.Caption = "ID"
    Me.TreeListColumn2.FieldName = "Id"
    Me.TreeListColumn2.Name = "TreeListColumn2"
    '
    'OldRibbonTreeList
    '
    Me.OldRibbonTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn9, Me.TreeListColumn10})
    Me.OldRibbonTreeList.Cursor = System.Windows.Forms.Cursors.Default
    Me.OldRibbonTreeList.Location = New System.Drawing.Point(2, 26)
    Me.OldRibbonTreeList.Name = "OldRibbonTreeList"
    Me.OldRibbonTreeList.BeginUnboundLoad()
    Me.OldRibbonTreeList.AppendNode(New Object() {"Folder", "Id"}, -1, 0, -1, -1)
    Me.OldRibbonTreeList.AppendNode(New Object() {"Option", "ParentId"}, 0, 1, -1, 3)
    Me.OldRibbonTreeList.EndUnboundLoad()
    Me.OldRibbonTreeList.OptionsBehavior.AllowRecursiveNodeChecking = True
    Me.OldRibbonTreeList.OptionsBehavior.Editable = False
    Me.OldRibbonTreeList.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
    Me.OldRibbonTreeList.OptionsView.ShowCaption = True
    Me.OldRibbonTreeList.OptionsView.ShowHorzLines = False
    Me.OldRibbonTreeList.OptionsView.ShowIndicator = False
    Me.OldRibbonTreeList.OptionsView.ShowVertLines = False
    Me.OldRibbonTreeList.Size = New System.Drawing.Size(366, 224)
    Me.OldRibbonTreeList.TabIndex = 21
    '
    'TreeListColumn9
    '
    Me.TreeListColumn9.Caption = "Descripión"
    Me.TreeListColumn9.FieldName = "Description"
    Me.TreeListColumn9.Name = "TreeListColumn9"
    Me.TreeListColumn9.Visible = True
    Me.TreeListColumn9.VisibleIndex = 0
    '
    'TreeListColumn10
    '
    Me.TreeListColumn10.Caption = "ID"
    Me.TreeListColumn10.FieldName = "ParentId"
    Me.TreeListColumn10.Name = "TreeListColumn10"
    '
    'LayoutControlGroup2
    '
    Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup2.GroupBordersVisible = False
    Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.NewRibbonLayoutControlItem, Me.LayoutControlItem5})
    Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
    Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.LayoutControlGroup2.Size = New System.Drawing.Size(740, 252)
    Me.LayoutControlGroup2.TextVisible = False
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.OldRibbonTreeList
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(370, 228)
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem3.TextVisible = False
    '
    'NewRibbonLayoutControlItem
    '
    Me.NewRibbonLayoutControlItem.Control = Me.NewRibbonTreeList
    Me.NewRibbonLayoutControlItem.Location = New System.Drawing.Point(370, 24)
    Me.NewRibbonLayoutControlItem.Name = "NewRibbonLayoutControlItem"
    Me.NewRibbonLayoutControlItem.Size = New System.Drawing.Size(370, 228)
    Me.NewRibbonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
    Me.NewRibbonLayoutControlItem.TextVisible = False
    '
    'LayoutControlItem5
    '
    Me.LayoutControlItem5.Control = Me.OverWriteRibbonCheckEdit
    Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem5.Name = "LayoutControlItem5"
    Me.LayoutControlItem5.Size = New System.Drawing.Size(740, 24)
    Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem5.TextVisible = False
    '
    'MenusWizardPage
    '
    Me.MenusWizardPage.Controls.Add(Me.LayoutControl1)
    Me.MenusWizardPage.Name = "MenusWizardPage"
    Me.MenusWizardPage.Size = New System.Drawing.Size(740, 252)
    Me.MenusWizardPage.Text = "Menús a Importar"
    '
    'LayoutControl1
    '
    Me.LayoutControl1.Controls.Add(Me.OverWriteMenuCheckEdit)
    Me.LayoutControl1.Controls.Add(Me.MenuTreeList)
    Me.LayoutControl1.Controls.Add(Me.MenuDestinoTreeList)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
    Me.LayoutControl1.Root = Me.LayoutControlGroup1
    Me.LayoutControl1.Size = New System.Drawing.Size(740, 252)
    Me.LayoutControl1.TabIndex = 0
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'OverWriteMenuCheckEdit
    '
    Me.OverWriteMenuCheckEdit.EditValue = True
    Me.OverWriteMenuCheckEdit.Location = New System.Drawing.Point(2, 2)
    Me.OverWriteMenuCheckEdit.MenuManager = Me.RibbonControl
    Me.OverWriteMenuCheckEdit.Name = "OverWriteMenuCheckEdit"
    Me.OverWriteMenuCheckEdit.Properties.Caption = "Sobreescribir"
    Me.OverWriteMenuCheckEdit.Size = New System.Drawing.Size(736, 20)
    Me.OverWriteMenuCheckEdit.StyleController = Me.LayoutControl1
    Me.OverWriteMenuCheckEdit.TabIndex = 8
    '
    'MenuTreeList
    '
    Me.MenuTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn11, Me.TreeListColumn12})
    Me.MenuTreeList.Cursor = System.Windows.Forms.Cursors.Default
    Me.MenuTreeList.Location = New System.Drawing.Point(2, 26)
    Me.MenuTreeList.Name = "MenuTreeList"
    Me.MenuTreeList.BeginUnboundLoad()
    Me.MenuTreeList.AppendNode(New Object() {"Folder", "ID"}, -1, -1, -1, -1, System.Windows.Forms.CheckState.Checked)
    Me.MenuTreeList.AppendNode(New Object() {"Opcion", "ParentId"}, 0, -1, -1, -1, System.Windows.Forms.CheckState.Checked)
    Me.MenuTreeList.EndUnboundLoad()
    Me.MenuTreeList.OptionsBehavior.AllowRecursiveNodeChecking = True
    Me.MenuTreeList.OptionsBehavior.Editable = False
    Me.MenuTreeList.OptionsPrint.PrintAllNodes = True
    Me.MenuTreeList.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.MenuTreeList.OptionsSelection.EnableAppearanceFocusedRow = False
    Me.MenuTreeList.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
    Me.MenuTreeList.OptionsView.FocusRectStyle = DevExpress.XtraTreeList.DrawFocusRectStyle.None
    Me.MenuTreeList.OptionsView.ShowCaption = True
    Me.MenuTreeList.OptionsView.ShowHorzLines = False
    Me.MenuTreeList.OptionsView.ShowIndicator = False
    Me.MenuTreeList.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[False]
    Me.MenuTreeList.OptionsView.ShowVertLines = False
    Me.MenuTreeList.OptionsView.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.Percent50
    Me.MenuTreeList.Size = New System.Drawing.Size(366, 224)
    Me.MenuTreeList.TabIndex = 7
    '
    'TreeListColumn11
    '
    Me.TreeListColumn11.Caption = "Descripión"
    Me.TreeListColumn11.FieldName = "Option"
    Me.TreeListColumn11.Name = "TreeListColumn11"
    Me.TreeListColumn11.Visible = True
    Me.TreeListColumn11.VisibleIndex = 0
    '
    'TreeListColumn12
    '
    Me.TreeListColumn12.Caption = "ID"
    Me.TreeListColumn12.FieldName = "ID"
    Me.TreeListColumn12.Name = "TreeListColumn12"
    '
    'MenuDestinoTreeList
    '
    Me.MenuDestinoTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn13, Me.TreeListColumn14})
    Me.MenuDestinoTreeList.Cursor = System.Windows.Forms.Cursors.Default
    Me.MenuDestinoTreeList.Location = New System.Drawing.Point(372, 26)
    Me.MenuDestinoTreeList.Name = "MenuDestinoTreeList"
    Me.MenuDestinoTreeList.BeginUnboundLoad()
    Me.MenuDestinoTreeList.AppendNode(New Object() {"Folder", "ID"}, -1, 0, -1, -1)
    Me.MenuDestinoTreeList.AppendNode(New Object() {"Opcion", "ParentId"}, 0, 1, -1, 3)
    Me.MenuDestinoTreeList.EndUnboundLoad()
    Me.MenuDestinoTreeList.OptionsBehavior.Editable = False
    Me.MenuDestinoTreeList.OptionsView.ShowCaption = True
    Me.MenuDestinoTreeList.OptionsView.ShowHorzLines = False
    Me.MenuDestinoTreeList.OptionsView.ShowIndicator = False
    Me.MenuDestinoTreeList.OptionsView.ShowVertLines = False
    Me.MenuDestinoTreeList.Size = New System.Drawing.Size(366, 224)
    Me.MenuDestinoTreeList.TabIndex = 6
    '
    'TreeListColumn13
    '
    Me.TreeListColumn13.Caption = "Descripión"
    Me.TreeListColumn13.FieldName = "Option"
    Me.TreeListColumn13.Name = "TreeListColumn13"
    Me.TreeListColumn13.Visible = True
    Me.TreeListColumn13.VisibleIndex = 0
    '
    'TreeListColumn14
    '
    Me.TreeListColumn14.Caption = "ID"
    Me.TreeListColumn14.FieldName = "ID"
    Me.TreeListColumn14.Name = "TreeListColumn14"
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup1.GroupBordersVisible = False
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.NewMenuLayoutControlItem, Me.LayoutControlItem2, Me.LayoutControlItem6})
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(740, 252)
    Me.LayoutControlGroup1.TextVisible = False
    '
    'NewMenuLayoutControlItem
    '
    Me.NewMenuLayoutControlItem.Control = Me.MenuDestinoTreeList
    Me.NewMenuLayoutControlItem.Location = New System.Drawing.Point(370, 24)
    Me.NewMenuLayoutControlItem.Name = "NewMenuLayoutControlItem"
    Me.NewMenuLayoutControlItem.Size = New System.Drawing.Size(370, 228)
    Me.NewMenuLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
    Me.NewMenuLayoutControlItem.TextVisible = False
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.MenuTreeList
    Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(370, 228)
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem2.TextVisible = False
    '
    'LayoutControlItem6
    '
    Me.LayoutControlItem6.Control = Me.OverWriteMenuCheckEdit
    Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem6.Name = "LayoutControlItem6"
    Me.LayoutControlItem6.Size = New System.Drawing.Size(740, 24)
    Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem6.TextVisible = False
    '
    'ImportWizardPage
    '
    Me.ImportWizardPage.AllowBack = False
    Me.ImportWizardPage.Controls.Add(Me.ProgressGridControl)
    Me.ImportWizardPage.Name = "ImportWizardPage"
    Me.ImportWizardPage.Size = New System.Drawing.Size(740, 252)
    Me.ImportWizardPage.Text = "Progreso de actualización"
    '
    'ProgressGridControl
    '
    Me.ProgressGridControl.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ProgressGridControl.Location = New System.Drawing.Point(0, 0)
    Me.ProgressGridControl.MainView = Me.ProgressGridView
    Me.ProgressGridControl.MenuManager = Me.RibbonControl
    Me.ProgressGridControl.Name = "ProgressGridControl"
    Me.ProgressGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit2, Me.PorcentajeRepositoryItemProgressBar})
    Me.ProgressGridControl.Size = New System.Drawing.Size(740, 252)
    Me.ProgressGridControl.TabIndex = 0
    Me.ProgressGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProgressGridView})
    '
    'ProgressGridView
    '
    Me.ProgressGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.PasosGridColumn, Me.ProjectGridColumn, Me.DescripcionGridColumn, Me.AvanceGridColumn, Me.EstatusGridColumn})
    Me.ProgressGridView.GridControl = Me.ProgressGridControl
    Me.ProgressGridView.GroupCount = 1
    Me.ProgressGridView.Name = "ProgressGridView"
    Me.ProgressGridView.OptionsBehavior.Editable = False
    Me.ProgressGridView.OptionsBehavior.ReadOnly = True
    Me.ProgressGridView.OptionsView.ShowGroupPanel = False
    Me.ProgressGridView.OptionsView.ShowViewCaption = True
    Me.ProgressGridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.ProjectGridColumn, DevExpress.Data.ColumnSortOrder.Ascending)})
    Me.ProgressGridView.ViewCaption = "Proyectos"
    '
    'PasosGridColumn
    '
    Me.PasosGridColumn.Caption = "Pasos"
    Me.PasosGridColumn.FieldName = "Pasos"
    Me.PasosGridColumn.Name = "PasosGridColumn"
    Me.PasosGridColumn.Visible = True
    Me.PasosGridColumn.VisibleIndex = 0
    Me.PasosGridColumn.Width = 45
    '
    'ProjectGridColumn
    '
    Me.ProjectGridColumn.Caption = "Proyecto"
    Me.ProjectGridColumn.FieldName = "Proyecto"
    Me.ProjectGridColumn.Name = "ProjectGridColumn"
    Me.ProjectGridColumn.Visible = True
    Me.ProjectGridColumn.VisibleIndex = 1
    '
    'DescripcionGridColumn
    '
    Me.DescripcionGridColumn.Caption = "Descripción"
    Me.DescripcionGridColumn.FieldName = "Descripcion"
    Me.DescripcionGridColumn.Name = "DescripcionGridColumn"
    Me.DescripcionGridColumn.Visible = True
    Me.DescripcionGridColumn.VisibleIndex = 1
    Me.DescripcionGridColumn.Width = 292
    '
    'AvanceGridColumn
    '
    Me.AvanceGridColumn.Caption = "Avance"
    Me.AvanceGridColumn.ColumnEdit = Me.PorcentajeRepositoryItemProgressBar
    Me.AvanceGridColumn.FieldName = "Avance"
    Me.AvanceGridColumn.Name = "AvanceGridColumn"
    Me.AvanceGridColumn.Visible = True
    Me.AvanceGridColumn.VisibleIndex = 2
    Me.AvanceGridColumn.Width = 136
    '
    'PorcentajeRepositoryItemProgressBar
    '
    Me.PorcentajeRepositoryItemProgressBar.Name = "PorcentajeRepositoryItemProgressBar"
    Me.PorcentajeRepositoryItemProgressBar.ReadOnly = True
    Me.PorcentajeRepositoryItemProgressBar.ShowTitle = True
    '
    'EstatusGridColumn
    '
    Me.EstatusGridColumn.Caption = "Estatus"
    Me.EstatusGridColumn.FieldName = "Estatus"
    Me.EstatusGridColumn.Name = "EstatusGridColumn"
    Me.EstatusGridColumn.Visible = True
    Me.EstatusGridColumn.VisibleIndex = 3
    Me.EstatusGridColumn.Width = 227
    '
    'RepositoryItemButtonEdit2
    '
    Me.RepositoryItemButtonEdit2.AutoHeight = False
    Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Actualizar", -1, True, True, False, EditorButtonImageOptions7, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, SerializableAppearanceObject9, SerializableAppearanceObject10, SerializableAppearanceObject11, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
    Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
    Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
    '
    'ConfirmWizardPage
    '
    Me.ConfirmWizardPage.Controls.Add(Me.MemoEdit3)
    Me.ConfirmWizardPage.Name = "ConfirmWizardPage"
    Me.ConfirmWizardPage.Size = New System.Drawing.Size(740, 252)
    Me.ConfirmWizardPage.Text = "Confirmar actualización"
    '
    'MemoEdit3
    '
    Me.MemoEdit3.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MemoEdit3.EditValue = resources.GetString("MemoEdit3.EditValue")
    Me.MemoEdit3.Location = New System.Drawing.Point(0, 0)
    Me.MemoEdit3.MenuManager = Me.RibbonControl
    Me.MemoEdit3.Name = "MemoEdit3"
    Me.MemoEdit3.Properties.Appearance.BackColor = System.Drawing.Color.White
    Me.MemoEdit3.Properties.Appearance.Options.UseBackColor = True
    Me.MemoEdit3.Properties.ReadOnly = True
    Me.MemoEdit3.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.MemoEdit3.Size = New System.Drawing.Size(740, 252)
    Me.MemoEdit3.TabIndex = 0
    '
    'xEBW100010
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(800, 501)
    Me.IconOptions.Icon = CType(resources.GetObject("xEBW100010.IconOptions.Icon"), System.Drawing.Icon)
    Me.Name = "xEBW100010"
    Me.Text = "Actualización de Menús"
    CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ClientPanel.ResumeLayout(False)
    CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UpdateProjectWizardControl, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UpdateProjectWizardControl.ResumeLayout(False)
    Me.UpdateProyectWizardPage.ResumeLayout(False)
    CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ProjectsWizardPage.ResumeLayout(False)
    CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).EndInit()
    Me.CompletionWizardPage2.ResumeLayout(False)
    CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.RibbonWizardPage.ResumeLayout(False)
    CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl2.ResumeLayout(False)
    CType(Me.OverWriteRibbonCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NewRibbonTreeList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.OldRibbonTreeList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NewRibbonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
    Me.MenusWizardPage.ResumeLayout(False)
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.OverWriteMenuCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MenuTreeList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MenuDestinoTreeList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NewMenuLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ImportWizardPage.ResumeLayout(False)
    CType(Me.ProgressGridControl, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ProgressGridView, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PorcentajeRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ConfirmWizardPage.ResumeLayout(False)
    CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents UpdateProjectWizardControl As DevExpress.XtraWizard.WizardControl
  Friend WithEvents UpdateProyectWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
  Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
  Friend WithEvents ProjectsWizardPage As DevExpress.XtraWizard.WizardPage
  Friend WithEvents ProjectsGridControl As DevExpress.XtraGrid.GridControl
  Friend WithEvents ProjectsGridView As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents CompletionWizardPage2 As DevExpress.XtraWizard.CompletionWizardPage
  Friend WithEvents MemoEdit2 As DevExpress.XtraEditors.MemoEdit
  Friend WithEvents RibbonWizardPage As DevExpress.XtraWizard.WizardPage
  Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
  Friend WithEvents OverWriteRibbonCheckEdit As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents NewRibbonTreeList As DevExpress.XtraTreeList.TreeList
  Friend WithEvents TreeListColumn1 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents OldRibbonTreeList As DevExpress.XtraTreeList.TreeList
  Friend WithEvents TreeListColumn9 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn10 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents NewRibbonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents MenusWizardPage As DevExpress.XtraWizard.WizardPage
  Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
  Friend WithEvents OverWriteMenuCheckEdit As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents MenuTreeList As DevExpress.XtraTreeList.TreeList
  Friend WithEvents TreeListColumn11 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn12 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents MenuDestinoTreeList As DevExpress.XtraTreeList.TreeList
  Friend WithEvents TreeListColumn13 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn14 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents NewMenuLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents ImportWizardPage As DevExpress.XtraWizard.WizardPage
  Friend WithEvents ProgressGridControl As DevExpress.XtraGrid.GridControl
  Friend WithEvents ProgressGridView As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents PasosGridColumn As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents ProjectGridColumn As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents DescripcionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents AvanceGridColumn As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents PorcentajeRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
  Friend WithEvents EstatusGridColumn As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
  Friend WithEvents ConfirmWizardPage As DevExpress.XtraWizard.WizardPage
  Friend WithEvents MemoEdit3 As DevExpress.XtraEditors.MemoEdit
  Friend WithEvents TreeListColumn5 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn6 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn3 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn4 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents OptionTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents IDTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn7 As DevExpress.XtraTreeList.Columns.TreeListColumn
  Friend WithEvents TreeListColumn8 As DevExpress.XtraTreeList.Columns.TreeListColumn
End Class
