Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC840020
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC840020))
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.BorrarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AgregarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ReportLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.PageTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FieldRelationsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FieldRelationsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ParentFieldNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FieldNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.OrderIndexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ViewLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.RelationTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PageDecriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PageNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BookLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ReportKeyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ViewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RelationTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.OrderIndexLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PageNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PageDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PageTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabConfigurationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MainRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.ReportLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldRelationsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldRelationsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderIndexSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageDecriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportKeyLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderIndexLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TabConfigurationRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(470, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(470, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "add_24.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "draw_24.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "delete_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "mail_32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "mailbox_32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_export.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "confg_32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Save Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Security.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "lock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "unlock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Bank 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Books 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Books 3 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Books 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Save.png")
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.BorrarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.AgregarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.ReportLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PageTypeComboBoxEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.FieldRelationsGridControl)
        Me.GeneralLayoutControl.Controls.Add(Me.OrderIndexSpinEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ViewLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.RelationTypeComboBoxEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PageDecriptionTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PageNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.BookLookUpEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(834, 269, 1044, 689)
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(470, 418)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'BorrarSimpleButton
        '
        Me.BorrarSimpleButton.ImageOptions.Image = CType(resources.GetObject("BorrarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.BorrarSimpleButton.Location = New System.Drawing.Point(124, 264)
        Me.BorrarSimpleButton.Name = "BorrarSimpleButton"
        Me.BorrarSimpleButton.Size = New System.Drawing.Size(96, 22)
        Me.BorrarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.BorrarSimpleButton.TabIndex = 16
        Me.BorrarSimpleButton.Text = "Borrar"
        '
        'AgregarSimpleButton
        '
        Me.AgregarSimpleButton.ImageOptions.Image = CType(resources.GetObject("AgregarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.AgregarSimpleButton.Location = New System.Drawing.Point(24, 264)
        Me.AgregarSimpleButton.Name = "AgregarSimpleButton"
        Me.AgregarSimpleButton.Size = New System.Drawing.Size(96, 22)
        Me.AgregarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.AgregarSimpleButton.TabIndex = 15
        Me.AgregarSimpleButton.Text = "Agregar"
        '
        'ReportLookUpEdit
        '
        Me.ReportLookUpEdit.Location = New System.Drawing.Point(119, 144)
        Me.ReportLookUpEdit.Name = "ReportLookUpEdit"
        Me.ReportLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ReportLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReportLookUpEdit.Properties.NullText = "[Seleccione el book a utilizar]"
        Me.ReportLookUpEdit.Size = New System.Drawing.Size(327, 20)
        Me.ReportLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Book"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Book a utilizar para almacenar informacion adicional de datos para clientes."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ReportLookUpEdit.SuperTip = SuperToolTip1
        Me.ReportLookUpEdit.TabIndex = 14
        '
        'PageTypeComboBoxEdit
        '
        Me.PageTypeComboBoxEdit.EditValue = "Captura"
        Me.PageTypeComboBoxEdit.Location = New System.Drawing.Point(119, 96)
        Me.PageTypeComboBoxEdit.Name = "PageTypeComboBoxEdit"
        Me.PageTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PageTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"Captura", "Consulta"})
        Me.PageTypeComboBoxEdit.Size = New System.Drawing.Size(327, 20)
        Me.PageTypeComboBoxEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Tipo de Relacion"
        ToolTipItem2.LeftIndent = 6
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.PageTypeComboBoxEdit.SuperTip = SuperToolTip2
        Me.PageTypeComboBoxEdit.TabIndex = 13
        '
        'FieldRelationsGridControl
        '
        Me.FieldRelationsGridControl.Location = New System.Drawing.Point(24, 290)
        Me.FieldRelationsGridControl.MainView = Me.FieldRelationsGridView
        Me.FieldRelationsGridControl.MenuManager = Me.RibbonControl
        Me.FieldRelationsGridControl.Name = "FieldRelationsGridControl"
        Me.FieldRelationsGridControl.Size = New System.Drawing.Size(422, 104)
        Me.FieldRelationsGridControl.TabIndex = 12
        Me.FieldRelationsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FieldRelationsGridView})
        '
        'FieldRelationsGridView
        '
        Me.FieldRelationsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ParentFieldNameGridColumn, Me.FieldNameGridColumn})
        Me.FieldRelationsGridView.GridControl = Me.FieldRelationsGridControl
        Me.FieldRelationsGridView.Name = "FieldRelationsGridView"
        Me.FieldRelationsGridView.OptionsBehavior.Editable = False
        Me.FieldRelationsGridView.OptionsBehavior.ReadOnly = True
        Me.FieldRelationsGridView.OptionsView.ShowGroupPanel = False
        '
        'ParentFieldNameGridColumn
        '
        Me.ParentFieldNameGridColumn.Caption = "Campo padre"
        Me.ParentFieldNameGridColumn.FieldName = "ParentFieldName"
        Me.ParentFieldNameGridColumn.Name = "ParentFieldNameGridColumn"
        Me.ParentFieldNameGridColumn.Visible = True
        Me.ParentFieldNameGridColumn.VisibleIndex = 0
        '
        'FieldNameGridColumn
        '
        Me.FieldNameGridColumn.Caption = "Campo relacional"
        Me.FieldNameGridColumn.FieldName = "FieldName"
        Me.FieldNameGridColumn.Name = "FieldNameGridColumn"
        Me.FieldNameGridColumn.Visible = True
        Me.FieldNameGridColumn.VisibleIndex = 1
        '
        'OrderIndexSpinEdit
        '
        Me.OrderIndexSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OrderIndexSpinEdit.Location = New System.Drawing.Point(119, 24)
        Me.OrderIndexSpinEdit.MenuManager = Me.RibbonControl
        Me.OrderIndexSpinEdit.Name = "OrderIndexSpinEdit"
        Me.OrderIndexSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.OrderIndexSpinEdit.Properties.IsFloatValue = False
        Me.OrderIndexSpinEdit.Properties.Mask.EditMask = "N00"
        Me.OrderIndexSpinEdit.Size = New System.Drawing.Size(327, 20)
        Me.OrderIndexSpinEdit.StyleController = Me.GeneralLayoutControl
        Me.OrderIndexSpinEdit.TabIndex = 10
        Me.OrderIndexSpinEdit.ToolTip = "Indica el orden en el cual se dibujará la siguiente pestaña."
        '
        'ViewLookUpEdit
        '
        Me.ViewLookUpEdit.Location = New System.Drawing.Point(119, 192)
        Me.ViewLookUpEdit.Name = "ViewLookUpEdit"
        Me.ViewLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ViewLookUpEdit.Properties.NullText = "[Seleccione la vista a utilizar]"
        Me.ViewLookUpEdit.Size = New System.Drawing.Size(327, 20)
        Me.ViewLookUpEdit.StyleController = Me.GeneralLayoutControl
        Me.ViewLookUpEdit.TabIndex = 9
        '
        'RelationTypeComboBoxEdit
        '
        Me.RelationTypeComboBoxEdit.EditValue = "Uno a Uno"
        Me.RelationTypeComboBoxEdit.Location = New System.Drawing.Point(119, 216)
        Me.RelationTypeComboBoxEdit.Name = "RelationTypeComboBoxEdit"
        Me.RelationTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RelationTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"Uno a Uno", "Uno a Muchos"})
        Me.RelationTypeComboBoxEdit.Size = New System.Drawing.Size(327, 20)
        Me.RelationTypeComboBoxEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Tipo de Relacion"
        ToolTipItem3.LeftIndent = 6
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.RelationTypeComboBoxEdit.SuperTip = SuperToolTip3
        Me.RelationTypeComboBoxEdit.TabIndex = 8
        '
        'PageDecriptionTextEdit
        '
        Me.PageDecriptionTextEdit.Location = New System.Drawing.Point(119, 72)
        Me.PageDecriptionTextEdit.Name = "PageDecriptionTextEdit"
        Me.PageDecriptionTextEdit.Properties.MaxLength = 500
        Me.PageDecriptionTextEdit.Size = New System.Drawing.Size(327, 20)
        Me.PageDecriptionTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "Descripcion de la pestaña"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique la descripcion de la pestaña que se creara en la pantalla principal d" &
    "e clientes para poder editar la informacion de este book adicional."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.PageDecriptionTextEdit.SuperTip = SuperToolTip4
        Me.PageDecriptionTextEdit.TabIndex = 7
        '
        'PageNameTextEdit
        '
        Me.PageNameTextEdit.Location = New System.Drawing.Point(119, 48)
        Me.PageNameTextEdit.Name = "PageNameTextEdit"
        Me.PageNameTextEdit.Properties.MaxLength = 50
        Me.PageNameTextEdit.Size = New System.Drawing.Size(327, 20)
        Me.PageNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "Nombre de la pestaña"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifique el nombre de la pestaña que se creara en la pantalla principal de cli" &
    "entes para poder editar la informacion de este book adicional."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.PageNameTextEdit.SuperTip = SuperToolTip5
        Me.PageNameTextEdit.TabIndex = 6
        '
        'BookLookUpEdit
        '
        Me.BookLookUpEdit.Location = New System.Drawing.Point(119, 168)
        Me.BookLookUpEdit.Name = "BookLookUpEdit"
        Me.BookLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.BookLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookLookUpEdit.Properties.NullText = "[Seleccione el book a utilizar]"
        Me.BookLookUpEdit.Size = New System.Drawing.Size(327, 20)
        Me.BookLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "Book"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Book a utilizar para almacenar informacion adicional de datos para clientes."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.BookLookUpEdit.SuperTip = SuperToolTip6
        Me.BookLookUpEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(470, 418)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(450, 158)
        Me.LayoutControlGroup2.Text = "Relación de campos"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.FieldRelationsGridControl
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(426, 108)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AgregarSimpleButton
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.BorrarSimpleButton
        Me.LayoutControlItem4.Location = New System.Drawing.Point(100, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(200, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(226, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ReportKeyLayoutControlItem, Me.BookLayoutControlItem, Me.ViewLayoutControlItem, Me.RelationTypeLayoutControlItem})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(450, 120)
        Me.LayoutControlGroup3.Text = "Origen de datos"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'ReportKeyLayoutControlItem
        '
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.ReportKeyLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ReportKeyLayoutControlItem.Control = Me.ReportLookUpEdit
        Me.ReportKeyLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ReportKeyLayoutControlItem.Name = "ReportKeyLayoutControlItem"
        Me.ReportKeyLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.ReportKeyLayoutControlItem.Text = "Reporte:"
        Me.ReportKeyLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        Me.ReportKeyLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'BookLayoutControlItem
        '
        Me.BookLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.BookLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BookLayoutControlItem.Control = Me.BookLookUpEdit
        Me.BookLayoutControlItem.CustomizationFormText = "Book:"
        Me.BookLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.BookLayoutControlItem.Name = "BookLayoutControlItem"
        Me.BookLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.BookLayoutControlItem.Text = "Book:"
        Me.BookLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'ViewLayoutControlItem
        '
        Me.ViewLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.ViewLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ViewLayoutControlItem.Control = Me.ViewLookUpEdit
        Me.ViewLayoutControlItem.CustomizationFormText = "Vista :"
        Me.ViewLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.ViewLayoutControlItem.Name = "ViewLayoutControlItem"
        Me.ViewLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.ViewLayoutControlItem.Text = "Vista :"
        Me.ViewLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'RelationTypeLayoutControlItem
        '
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RelationTypeLayoutControlItem.Control = Me.RelationTypeComboBoxEdit
        Me.RelationTypeLayoutControlItem.CustomizationFormText = "Tipo de Relación:"
        Me.RelationTypeLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.RelationTypeLayoutControlItem.Name = "RelationTypeLayoutControlItem"
        Me.RelationTypeLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.RelationTypeLayoutControlItem.Text = "Tipo de relación:"
        Me.RelationTypeLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.OrderIndexLayoutControlItem, Me.PageNameLayoutControlItem, Me.PageDescriptionLayoutControlItem, Me.PageTypeLayoutControlItem})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(450, 120)
        Me.LayoutControlGroup4.Text = "Datos generales"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'OrderIndexLayoutControlItem
        '
        Me.OrderIndexLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.OrderIndexLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.OrderIndexLayoutControlItem.Control = Me.OrderIndexSpinEdit
        Me.OrderIndexLayoutControlItem.CustomizationFormText = "Orden:"
        Me.OrderIndexLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.OrderIndexLayoutControlItem.Name = "OrderIndexLayoutControlItem"
        Me.OrderIndexLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.OrderIndexLayoutControlItem.Text = "Orden:"
        Me.OrderIndexLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'PageNameLayoutControlItem
        '
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.PageNameLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PageNameLayoutControlItem.Control = Me.PageNameTextEdit
        Me.PageNameLayoutControlItem.CustomizationFormText = "Nombre de la pestaña:"
        Me.PageNameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.PageNameLayoutControlItem.Name = "PageNameLayoutControlItem"
        Me.PageNameLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.PageNameLayoutControlItem.Text = "Nombre:"
        Me.PageNameLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'PageDescriptionLayoutControlItem
        '
        Me.PageDescriptionLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.PageDescriptionLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PageDescriptionLayoutControlItem.Control = Me.PageDecriptionTextEdit
        Me.PageDescriptionLayoutControlItem.CustomizationFormText = "Descripcion de la pestaña:"
        Me.PageDescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.PageDescriptionLayoutControlItem.Name = "PageDescriptionLayoutControlItem"
        Me.PageDescriptionLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.PageDescriptionLayoutControlItem.Text = "Descripción:"
        Me.PageDescriptionLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'PageTypeLayoutControlItem
        '
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.PageTypeLayoutControlItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PageTypeLayoutControlItem.Control = Me.PageTypeComboBoxEdit
        Me.PageTypeLayoutControlItem.CustomizationFormText = "Tipo de página:"
        Me.PageTypeLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.PageTypeLayoutControlItem.Name = "PageTypeLayoutControlItem"
        Me.PageTypeLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.PageTypeLayoutControlItem.Text = "Tipo de página:"
        Me.PageTypeLayoutControlItem.TextSize = New System.Drawing.Size(92, 13)
        '
        'TabConfigurationRibbonPage
        '
        Me.TabConfigurationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MainRibbonPageGroup})
        Me.TabConfigurationRibbonPage.Name = "TabConfigurationRibbonPage"
        Me.TabConfigurationRibbonPage.Text = "Configuración de Pestañas"
        '
        'MainRibbonPageGroup
        '
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.MainRibbonPageGroup.Name = "MainRibbonPageGroup"
        Me.MainRibbonPageGroup.Text = "Principal"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 21
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem13.Text = "Guardar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Guarda la configuracion de la pestaña en la base de datos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip7
        '
        'xEBC840020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(470, 579)
        Me.Name = "xEBC840020"
        Me.Text = "CONFIGURACIÓN DE PESTAÑAS DE INTEGRADOR"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.ReportLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldRelationsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldRelationsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderIndexSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageDecriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportKeyLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderIndexLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ViewLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RelationTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PageDecriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PageNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PageNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PageDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RelationTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ViewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents TabConfigurationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OrderIndexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents OrderIndexLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FieldRelationsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FieldRelationsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ParentFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents PageTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PageTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReportLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ReportKeyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BorrarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AgregarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
End Class
End Namespace
