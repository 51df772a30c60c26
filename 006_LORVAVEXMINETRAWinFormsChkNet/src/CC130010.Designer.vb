<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CC130010
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CC130010))
        Me.LibraryWizardControl = New DevExpress.XtraWizard.WizardControl
        Me.LibraryWelcomeWizardPage = New DevExpress.XtraWizard.WelcomeWizardPage
        Me.LibraryCategorySelectionWizardPage = New DevExpress.XtraWizard.WizardPage
        Me.LibraryCategoryLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.CategoryDescriptionLabelControl = New DevExpress.XtraEditors.LabelControl
        Me.LibraryCategoryListBoxControl = New DevExpress.XtraEditors.ListBoxControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LibraryCompletionWizardPage = New DevExpress.XtraWizard.CompletionWizardPage
        Me.LibraryLicenseSelectionWizardPage = New DevExpress.XtraWizard.WizardPage
        Me.LicenseLibraryLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.LicenseLibraryDescriptionLabelControl = New DevExpress.XtraEditors.LabelControl
        Me.LicenseLibraryListBoxControl = New DevExpress.XtraEditors.ListBoxControl
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ProjectLibraryWizardPage = New DevExpress.XtraWizard.WizardPage
        Me.ProjectLibraryLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.ProjectLibraryGridControl = New DevExpress.XtraGrid.GridControl
        Me.ProjectLibraryGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.PriceGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CommentGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ProjectLibraryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.CreateProjectWizardPage = New DevExpress.XtraWizard.WizardPage
        Me.CreateProjectLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.CreateProjectXtraUserControl1 = New Controls.CreateProjectXtraUserControl
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ImportLibraryWizardPage = New DevExpress.XtraWizard.WizardPage
        Me.ImportLibraryLayoutControl = New DevExpress.XtraLayout.LayoutControl
        Me.ImportLibrarySimpleButton = New DevExpress.XtraEditors.SimpleButton
        Me.ImportProcessGridControl = New DevExpress.XtraGrid.GridControl
        Me.ImportProcessGridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.StepGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.MessageGridColumn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Result = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ResultRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ImportProcessLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.ImportLibraryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        CType(Me.LibraryWizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LibraryWizardControl.SuspendLayout()
        Me.LibraryCategorySelectionWizardPage.SuspendLayout()
        CType(Me.LibraryCategoryLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LibraryCategoryLayoutControl.SuspendLayout()
        CType(Me.LibraryCategoryListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LibraryLicenseSelectionWizardPage.SuspendLayout()
        CType(Me.LicenseLibraryLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LicenseLibraryLayoutControl.SuspendLayout()
        CType(Me.LicenseLibraryListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProjectLibraryWizardPage.SuspendLayout()
        CType(Me.ProjectLibraryLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProjectLibraryLayoutControl.SuspendLayout()
        CType(Me.ProjectLibraryGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectLibraryGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectLibraryLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CreateProjectWizardPage.SuspendLayout()
        CType(Me.CreateProjectLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CreateProjectLayoutControl.SuspendLayout()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImportLibraryWizardPage.SuspendLayout()
        CType(Me.ImportLibraryLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImportLibraryLayoutControl.SuspendLayout()
        CType(Me.ImportProcessGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportProcessGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportProcessLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportLibraryLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "9.0.30729.1"
        '
        'LibraryWizardControl
        '
        Me.LibraryWizardControl.CancelText = "Cancelar"
        Me.LibraryWizardControl.Controls.Add(Me.LibraryWelcomeWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.LibraryCategorySelectionWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.LibraryCompletionWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.LibraryLicenseSelectionWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.ProjectLibraryWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.CreateProjectWizardPage)
        Me.LibraryWizardControl.Controls.Add(Me.ImportLibraryWizardPage)
        Me.LibraryWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LibraryWizardControl.FinishText = "&Finalizar"
        Me.LibraryWizardControl.HeaderImage = CType(resources.GetObject("LibraryWizardControl.HeaderImage"), System.Drawing.Image)
        Me.LibraryWizardControl.HelpText = "&Ayuda"
        Me.LibraryWizardControl.Image = CType(resources.GetObject("LibraryWizardControl.Image"), System.Drawing.Image)
        Me.LibraryWizardControl.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LibraryWizardControl.Location = New System.Drawing.Point(0, 0)
        Me.LibraryWizardControl.Name = "LibraryWizardControl"
        Me.LibraryWizardControl.NextText = "&Siguiente >"
        Me.LibraryWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.LibraryWelcomeWizardPage, Me.LibraryCategorySelectionWizardPage, Me.LibraryLicenseSelectionWizardPage, Me.ProjectLibraryWizardPage, Me.CreateProjectWizardPage, Me.ImportLibraryWizardPage, Me.LibraryCompletionWizardPage})
        Me.LibraryWizardControl.PreviousText = "< &Anterior"
        Me.LibraryWizardControl.Size = New System.Drawing.Size(774, 517)
        Me.LibraryWizardControl.Text = "Asistente de importación de Bibliotecas"
        Me.LibraryWizardControl.TitleImage = CType(resources.GetObject("LibraryWizardControl.TitleImage"), System.Drawing.Image)
        '
        'LibraryWelcomeWizardPage
        '
        Me.LibraryWelcomeWizardPage.IntroductionText = resources.GetString("LibraryWelcomeWizardPage.IntroductionText")
        Me.LibraryWelcomeWizardPage.Name = "LibraryWelcomeWizardPage"
        Me.LibraryWelcomeWizardPage.ProceedText = "Presione Siguiente, para continuar."
        Me.LibraryWelcomeWizardPage.Size = New System.Drawing.Size(557, 384)
        Me.LibraryWelcomeWizardPage.Text = "Bienvenido al Asistente de Bibliotecas de Minetra"
        '
        'LibraryCategorySelectionWizardPage
        '
        Me.LibraryCategorySelectionWizardPage.Controls.Add(Me.LibraryCategoryLayoutControl)
        Me.LibraryCategorySelectionWizardPage.DescriptionText = "Seleccione una categoría de biblioteca que se encuentra en la lista."
        Me.LibraryCategorySelectionWizardPage.Name = "LibraryCategorySelectionWizardPage"
        Me.LibraryCategorySelectionWizardPage.Size = New System.Drawing.Size(742, 372)
        Me.LibraryCategorySelectionWizardPage.Text = "Categoría de Biblioteca"
        '
        'LibraryCategoryLayoutControl
        '
        Me.LibraryCategoryLayoutControl.Controls.Add(Me.CategoryDescriptionLabelControl)
        Me.LibraryCategoryLayoutControl.Controls.Add(Me.LibraryCategoryListBoxControl)
        Me.LibraryCategoryLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LibraryCategoryLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.LibraryCategoryLayoutControl.Name = "LibraryCategoryLayoutControl"
        Me.LibraryCategoryLayoutControl.Root = Me.LayoutControlGroup1
        Me.LibraryCategoryLayoutControl.Size = New System.Drawing.Size(742, 372)
        Me.LibraryCategoryLayoutControl.TabIndex = 0
        Me.LibraryCategoryLayoutControl.Text = "LayoutControl1"
        '
        'CategoryDescriptionLabelControl
        '
        Me.CategoryDescriptionLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.CategoryDescriptionLabelControl.Location = New System.Drawing.Point(12, 347)
        Me.CategoryDescriptionLabelControl.Name = "CategoryDescriptionLabelControl"
        Me.CategoryDescriptionLabelControl.Size = New System.Drawing.Size(718, 13)
        Me.CategoryDescriptionLabelControl.StyleController = Me.LibraryCategoryLayoutControl
        Me.CategoryDescriptionLabelControl.TabIndex = 5
        '
        'LibraryCategoryListBoxControl
        '
        Me.LibraryCategoryListBoxControl.Location = New System.Drawing.Point(12, 12)
        Me.LibraryCategoryListBoxControl.Name = "LibraryCategoryListBoxControl"
        Me.LibraryCategoryListBoxControl.Size = New System.Drawing.Size(718, 331)
        Me.LibraryCategoryListBoxControl.StyleController = Me.LibraryCategoryLayoutControl
        Me.LibraryCategoryListBoxControl.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(742, 372)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.LibraryCategoryListBoxControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(722, 335)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.CategoryDescriptionLabelControl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 335)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(722, 17)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LibraryCompletionWizardPage
        '
        Me.LibraryCompletionWizardPage.FinishText = "Usted ha completado este asistente de forma satisfactoria."
        Me.LibraryCompletionWizardPage.Name = "LibraryCompletionWizardPage"
        Me.LibraryCompletionWizardPage.ProceedText = "Para cerrar el asistente, presione Finalizar"
        Me.LibraryCompletionWizardPage.Size = New System.Drawing.Size(557, 384)
        Me.LibraryCompletionWizardPage.Text = "Completando el Asistente"
        '
        'LibraryLicenseSelectionWizardPage
        '
        Me.LibraryLicenseSelectionWizardPage.Controls.Add(Me.LicenseLibraryLayoutControl)
        Me.LibraryLicenseSelectionWizardPage.DescriptionText = "Seleccione una de las bibliotecas que se presentan en la lista de abajo."
        Me.LibraryLicenseSelectionWizardPage.Name = "LibraryLicenseSelectionWizardPage"
        Me.LibraryLicenseSelectionWizardPage.Size = New System.Drawing.Size(742, 372)
        Me.LibraryLicenseSelectionWizardPage.Text = "Selección de Biblioteca"
        '
        'LicenseLibraryLayoutControl
        '
        Me.LicenseLibraryLayoutControl.Controls.Add(Me.LicenseLibraryDescriptionLabelControl)
        Me.LicenseLibraryLayoutControl.Controls.Add(Me.LicenseLibraryListBoxControl)
        Me.LicenseLibraryLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LicenseLibraryLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.LicenseLibraryLayoutControl.Name = "LicenseLibraryLayoutControl"
        Me.LicenseLibraryLayoutControl.Root = Me.LayoutControlGroup2
        Me.LicenseLibraryLayoutControl.Size = New System.Drawing.Size(742, 372)
        Me.LicenseLibraryLayoutControl.TabIndex = 0
        Me.LicenseLibraryLayoutControl.Text = "LayoutControl1"
        '
        'LicenseLibraryDescriptionLabelControl
        '
        Me.LicenseLibraryDescriptionLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LicenseLibraryDescriptionLabelControl.Location = New System.Drawing.Point(12, 347)
        Me.LicenseLibraryDescriptionLabelControl.Name = "LicenseLibraryDescriptionLabelControl"
        Me.LicenseLibraryDescriptionLabelControl.Size = New System.Drawing.Size(718, 13)
        Me.LicenseLibraryDescriptionLabelControl.StyleController = Me.LicenseLibraryLayoutControl
        Me.LicenseLibraryDescriptionLabelControl.TabIndex = 5
        '
        'LicenseLibraryListBoxControl
        '
        Me.LicenseLibraryListBoxControl.Location = New System.Drawing.Point(12, 12)
        Me.LicenseLibraryListBoxControl.Name = "LicenseLibraryListBoxControl"
        Me.LicenseLibraryListBoxControl.Size = New System.Drawing.Size(718, 331)
        Me.LicenseLibraryListBoxControl.StyleController = Me.LicenseLibraryLayoutControl
        Me.LicenseLibraryListBoxControl.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(742, 372)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LicenseLibraryListBoxControl
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(722, 335)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LicenseLibraryDescriptionLabelControl
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 335)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(722, 17)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'ProjectLibraryWizardPage
        '
        Me.ProjectLibraryWizardPage.Controls.Add(Me.ProjectLibraryLayoutControl)
        Me.ProjectLibraryWizardPage.DescriptionText = "Seleccione una de las bibliotecas que se encuentran en la lista de abajo. Alguna" & _
            " de las bibliotecas pueden tener un costo."
        Me.ProjectLibraryWizardPage.Name = "ProjectLibraryWizardPage"
        Me.ProjectLibraryWizardPage.Size = New System.Drawing.Size(742, 372)
        Me.ProjectLibraryWizardPage.Text = "Selección de Biblioteca"
        '
        'ProjectLibraryLayoutControl
        '
        Me.ProjectLibraryLayoutControl.Controls.Add(Me.ProjectLibraryGridControl)
        Me.ProjectLibraryLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectLibraryLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ProjectLibraryLayoutControl.Name = "ProjectLibraryLayoutControl"
        Me.ProjectLibraryLayoutControl.Root = Me.LayoutControlGroup3
        Me.ProjectLibraryLayoutControl.Size = New System.Drawing.Size(742, 372)
        Me.ProjectLibraryLayoutControl.TabIndex = 0
        Me.ProjectLibraryLayoutControl.Text = "LayoutControl1"
        '
        'ProjectLibraryGridControl
        '
        Me.ProjectLibraryGridControl.Location = New System.Drawing.Point(12, 12)
        Me.ProjectLibraryGridControl.MainView = Me.ProjectLibraryGridView
        Me.ProjectLibraryGridControl.Name = "ProjectLibraryGridControl"
        Me.ProjectLibraryGridControl.Size = New System.Drawing.Size(718, 348)
        Me.ProjectLibraryGridControl.TabIndex = 4
        Me.ProjectLibraryGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectLibraryGridView, Me.GridView2})
        '
        'ProjectLibraryGridView
        '
        Me.ProjectLibraryGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.PriceGridColumn, Me.CommentGridColumn})
        Me.ProjectLibraryGridView.GridControl = Me.ProjectLibraryGridControl
        Me.ProjectLibraryGridView.Name = "ProjectLibraryGridView"
        Me.ProjectLibraryGridView.OptionsBehavior.Editable = False
        Me.ProjectLibraryGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ProjectLibraryGridView.OptionsView.ShowGroupPanel = False
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "Name"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.AllowFocus = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        '
        'PriceGridColumn
        '
        Me.PriceGridColumn.Caption = "Precio"
        Me.PriceGridColumn.DisplayFormat.FormatString = "{0:c2}"
        Me.PriceGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PriceGridColumn.FieldName = "Price"
        Me.PriceGridColumn.Name = "PriceGridColumn"
        Me.PriceGridColumn.OptionsColumn.AllowEdit = False
        Me.PriceGridColumn.OptionsColumn.AllowFocus = False
        Me.PriceGridColumn.OptionsColumn.ReadOnly = True
        Me.PriceGridColumn.Visible = True
        Me.PriceGridColumn.VisibleIndex = 2
        '
        'CommentGridColumn
        '
        Me.CommentGridColumn.Caption = "Descripción"
        Me.CommentGridColumn.FieldName = "Comment"
        Me.CommentGridColumn.Name = "CommentGridColumn"
        Me.CommentGridColumn.OptionsColumn.AllowEdit = False
        Me.CommentGridColumn.OptionsColumn.AllowFocus = False
        Me.CommentGridColumn.OptionsColumn.ReadOnly = True
        Me.CommentGridColumn.Visible = True
        Me.CommentGridColumn.VisibleIndex = 3
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.ProjectLibraryGridControl
        Me.GridView2.Name = "GridView2"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProjectLibraryLayoutControlItem})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(742, 372)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'ProjectLibraryLayoutControlItem
        '
        Me.ProjectLibraryLayoutControlItem.Control = Me.ProjectLibraryGridControl
        Me.ProjectLibraryLayoutControlItem.CustomizationFormText = "LayoutControlItem5"
        Me.ProjectLibraryLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ProjectLibraryLayoutControlItem.Name = "ProjectLibraryLayoutControlItem"
        Me.ProjectLibraryLayoutControlItem.Size = New System.Drawing.Size(722, 352)
        Me.ProjectLibraryLayoutControlItem.Text = "ProjectLibraryLayoutControlItem"
        Me.ProjectLibraryLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ProjectLibraryLayoutControlItem.TextToControlDistance = 0
        Me.ProjectLibraryLayoutControlItem.TextVisible = False
        '
        'CreateProjectWizardPage
        '
        Me.CreateProjectWizardPage.Controls.Add(Me.CreateProjectLayoutControl)
        Me.CreateProjectWizardPage.DescriptionText = "Ingrese los datos del servidor de base de datos donde se instalará la biblioteca " & _
            "seleccionada. Es importante considerar que se creará un nuevo proyecto."
        Me.CreateProjectWizardPage.Name = "CreateProjectWizardPage"
        Me.CreateProjectWizardPage.Size = New System.Drawing.Size(742, 372)
        Me.CreateProjectWizardPage.Text = "Creación del proyecto en base a la biblioteca"
        '
        'CreateProjectLayoutControl
        '
        Me.CreateProjectLayoutControl.Controls.Add(Me.CreateProjectXtraUserControl1)
        Me.CreateProjectLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreateProjectLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.CreateProjectLayoutControl.Name = "CreateProjectLayoutControl"
        Me.CreateProjectLayoutControl.Root = Me.LayoutControlGroup4
        Me.CreateProjectLayoutControl.Size = New System.Drawing.Size(742, 372)
        Me.CreateProjectLayoutControl.TabIndex = 0
        Me.CreateProjectLayoutControl.Text = "LayoutControl1"
        '
        'CreateProjectXtraUserControl1
        '
        Me.CreateProjectXtraUserControl1.AllowSelectDatabaseCreation = False
        Me.CreateProjectXtraUserControl1.CreateDatabases = True
        Me.CreateProjectXtraUserControl1.LicenseInfo = Nothing
        Me.CreateProjectXtraUserControl1.LicenseServiceProxy = Nothing
        Me.CreateProjectXtraUserControl1.Location = New System.Drawing.Point(12, 12)
        Me.CreateProjectXtraUserControl1.Name = "CreateProjectXtraUserControl1"
        Me.CreateProjectXtraUserControl1.ProjectInfo = Nothing
        Me.CreateProjectXtraUserControl1.ReadOnly = True
        Me.CreateProjectXtraUserControl1.ShowProjectInfo = True
        Me.CreateProjectXtraUserControl1.Size = New System.Drawing.Size(718, 348)
        Me.CreateProjectXtraUserControl1.TabIndex = 4
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(742, 372)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CreateProjectXtraUserControl1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(722, 352)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'ImportLibraryWizardPage
        '
        Me.ImportLibraryWizardPage.Controls.Add(Me.ImportLibraryLayoutControl)
        Me.ImportLibraryWizardPage.DescriptionText = "Ejecución del proceso de importación de la biblioteca."
        Me.ImportLibraryWizardPage.Name = "ImportLibraryWizardPage"
        Me.ImportLibraryWizardPage.Size = New System.Drawing.Size(742, 372)
        Me.ImportLibraryWizardPage.Text = "Importación de la biblioteca"
        '
        'ImportLibraryLayoutControl
        '
        Me.ImportLibraryLayoutControl.Controls.Add(Me.ImportLibrarySimpleButton)
        Me.ImportLibraryLayoutControl.Controls.Add(Me.ImportProcessGridControl)
        Me.ImportLibraryLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImportLibraryLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.ImportLibraryLayoutControl.Name = "ImportLibraryLayoutControl"
        Me.ImportLibraryLayoutControl.Root = Me.LayoutControlGroup5
        Me.ImportLibraryLayoutControl.Size = New System.Drawing.Size(742, 372)
        Me.ImportLibraryLayoutControl.TabIndex = 0
        Me.ImportLibraryLayoutControl.Text = "LayoutControl1"
        '
        'ImportLibrarySimpleButton
        '
        Me.ImportLibrarySimpleButton.Location = New System.Drawing.Point(616, 338)
        Me.ImportLibrarySimpleButton.Name = "ImportLibrarySimpleButton"
        Me.ImportLibrarySimpleButton.Size = New System.Drawing.Size(114, 22)
        Me.ImportLibrarySimpleButton.StyleController = Me.ImportLibraryLayoutControl
        Me.ImportLibrarySimpleButton.TabIndex = 5
        Me.ImportLibrarySimpleButton.Text = "Importar Biblioteca"
        '
        'ImportProcessGridControl
        '
        Me.ImportProcessGridControl.Location = New System.Drawing.Point(12, 12)
        Me.ImportProcessGridControl.MainView = Me.ImportProcessGridView
        Me.ImportProcessGridControl.Name = "ImportProcessGridControl"
        Me.ImportProcessGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ResultRepositoryItemCheckEdit})
        Me.ImportProcessGridControl.Size = New System.Drawing.Size(718, 322)
        Me.ImportProcessGridControl.TabIndex = 4
        Me.ImportProcessGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ImportProcessGridView})
        '
        'ImportProcessGridView
        '
        Me.ImportProcessGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.StepGridColumn, Me.DescriptionGridColumn, Me.MessageGridColumn, Me.Result})
        Me.ImportProcessGridView.GridControl = Me.ImportProcessGridControl
        Me.ImportProcessGridView.Name = "ImportProcessGridView"
        Me.ImportProcessGridView.OptionsView.ShowGroupPanel = False
        '
        'StepGridColumn
        '
        Me.StepGridColumn.Caption = "Paso"
        Me.StepGridColumn.FieldName = "Step"
        Me.StepGridColumn.Name = "StepGridColumn"
        Me.StepGridColumn.OptionsColumn.AllowEdit = False
        Me.StepGridColumn.OptionsColumn.AllowFocus = False
        Me.StepGridColumn.OptionsColumn.ReadOnly = True
        Me.StepGridColumn.Visible = True
        Me.StepGridColumn.VisibleIndex = 0
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripcion"
        Me.DescriptionGridColumn.FieldName = "StepDescription"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 1
        '
        'MessageGridColumn
        '
        Me.MessageGridColumn.Caption = "Mensaje"
        Me.MessageGridColumn.FieldName = "StepMessage"
        Me.MessageGridColumn.Name = "MessageGridColumn"
        Me.MessageGridColumn.OptionsColumn.AllowEdit = False
        Me.MessageGridColumn.OptionsColumn.AllowFocus = False
        Me.MessageGridColumn.OptionsColumn.ReadOnly = True
        Me.MessageGridColumn.Visible = True
        Me.MessageGridColumn.VisibleIndex = 2
        '
        'Result
        '
        Me.Result.Caption = "Resultado"
        Me.Result.ColumnEdit = Me.ResultRepositoryItemCheckEdit
        Me.Result.FieldName = "StepResult"
        Me.Result.Name = "Result"
        Me.Result.OptionsColumn.AllowEdit = False
        Me.Result.OptionsColumn.AllowFocus = False
        Me.Result.OptionsColumn.ReadOnly = True
        Me.Result.Visible = True
        Me.Result.VisibleIndex = 3
        '
        'ResultRepositoryItemCheckEdit
        '
        Me.ResultRepositoryItemCheckEdit.AutoHeight = False
        Me.ResultRepositoryItemCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.ResultRepositoryItemCheckEdit.Name = "ResultRepositoryItemCheckEdit"
        Me.ResultRepositoryItemCheckEdit.PictureChecked = My.Resources.Resources.Symbol_Check
        Me.ResultRepositoryItemCheckEdit.PictureGrayed = My.Resources.Resources.Disable
        Me.ResultRepositoryItemCheckEdit.PictureUnchecked = My.Resources.Resources.Symbol_Error_3_12x12
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ImportProcessLayoutControlItem, Me.ImportLibraryLayoutControlItem, Me.EmptySpaceItem1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(742, 372)
        Me.LayoutControlGroup5.Text = "LayoutControlGroup5"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'ImportProcessLayoutControlItem
        '
        Me.ImportProcessLayoutControlItem.Control = Me.ImportProcessGridControl
        Me.ImportProcessLayoutControlItem.CustomizationFormText = "ImportProcessLayoutControlItem"
        Me.ImportProcessLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ImportProcessLayoutControlItem.Name = "ImportProcessLayoutControlItem"
        Me.ImportProcessLayoutControlItem.Size = New System.Drawing.Size(722, 326)
        Me.ImportProcessLayoutControlItem.Text = "ImportProcessLayoutControlItem"
        Me.ImportProcessLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ImportProcessLayoutControlItem.TextToControlDistance = 0
        Me.ImportProcessLayoutControlItem.TextVisible = False
        '
        'ImportLibraryLayoutControlItem
        '
        Me.ImportLibraryLayoutControlItem.Control = Me.ImportLibrarySimpleButton
        Me.ImportLibraryLayoutControlItem.CustomizationFormText = "ImportLibraryLayoutControlItem"
        Me.ImportLibraryLayoutControlItem.Location = New System.Drawing.Point(604, 326)
        Me.ImportLibraryLayoutControlItem.Name = "ImportLibraryLayoutControlItem"
        Me.ImportLibraryLayoutControlItem.Size = New System.Drawing.Size(118, 26)
        Me.ImportLibraryLayoutControlItem.Text = "ImportLibraryLayoutControlItem"
        Me.ImportLibraryLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ImportLibraryLayoutControlItem.TextToControlDistance = 0
        Me.ImportLibraryLayoutControlItem.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 326)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(604, 26)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'CC130010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.LibraryWizardControl)
        Me.Name = "CC130010"
        Me.Text = "Minetra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.LibraryWizardControl, 0)
        CType(Me.LibraryWizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LibraryWizardControl.ResumeLayout(False)
        Me.LibraryCategorySelectionWizardPage.ResumeLayout(False)
        CType(Me.LibraryCategoryLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LibraryCategoryLayoutControl.ResumeLayout(False)
        CType(Me.LibraryCategoryListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LibraryLicenseSelectionWizardPage.ResumeLayout(False)
        CType(Me.LicenseLibraryLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LicenseLibraryLayoutControl.ResumeLayout(False)
        CType(Me.LicenseLibraryListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProjectLibraryWizardPage.ResumeLayout(False)
        CType(Me.ProjectLibraryLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProjectLibraryLayoutControl.ResumeLayout(False)
        CType(Me.ProjectLibraryGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectLibraryGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectLibraryLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CreateProjectWizardPage.ResumeLayout(False)
        CType(Me.CreateProjectLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CreateProjectLayoutControl.ResumeLayout(False)
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImportLibraryWizardPage.ResumeLayout(False)
        CType(Me.ImportLibraryLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImportLibraryLayoutControl.ResumeLayout(False)
        CType(Me.ImportProcessGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportProcessGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportProcessLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImportLibraryLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LibraryWizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents LibraryWelcomeWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents LibraryCategorySelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LibraryCompletionWizardPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents LibraryCategoryLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LibraryCategoryListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CategoryDescriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LibraryLicenseSelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ProjectLibraryWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LicenseLibraryLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LicenseLibraryListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LicenseLibraryDescriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProjectLibraryLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectLibraryGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProjectLibraryGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ProjectLibraryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PriceGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CommentGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CreateProjectWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CreateProjectLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CreateProjectXtraUserControl1 As Controls.CreateProjectXtraUserControl
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImportLibraryWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ImportLibraryLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ImportProcessGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ImportProcessGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImportProcessLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StepGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MessageGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Result As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResultRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ImportLibrarySimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImportLibraryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

End Class
