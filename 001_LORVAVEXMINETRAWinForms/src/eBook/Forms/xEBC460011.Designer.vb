Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC460011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC460011))
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.ButtonsPanelXtraUserControl = New DevExpress.XtraEditors.XtraUserControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ReorderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.MoveDownSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MoveUpSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.TabPagesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.dvObjects = New System.Data.DataView()
        Me.dtObjects = New System.Data.DataTable()
        Me.num_doc = New System.Data.DataColumn()
        Me.pagename = New System.Data.DataColumn()
        Me.pagedescription = New System.Data.DataColumn()
        Me.pageorder = New System.Data.DataColumn()
        Me.TabPagesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colpagename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colpagedescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colpageorder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ds = New System.Data.DataSet()
        Me.TabPagesRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.TabPagesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddTabpageBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteTabPageBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PropertyGridControl1 = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.ReorderPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReorderPanelControl.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPagesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dvObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabPagesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddTabpageBarButtonItem, Me.DeleteTabPageBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TabPagesRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Controls.Add(Me.AcceptSimpleButton)
        Me.ClientPanel.Controls.Add(Me.CancelSimpleButton)
        Me.ClientPanel.Controls.Add(Me.ButtonsPanelXtraUserControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'ButtonsPanelXtraUserControl
        '
        Me.ButtonsPanelXtraUserControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanelXtraUserControl.Location = New System.Drawing.Point(0, 363)
        Me.ButtonsPanelXtraUserControl.Name = "ButtonsPanelXtraUserControl"
        Me.ButtonsPanelXtraUserControl.Size = New System.Drawing.Size(786, 41)
        Me.ButtonsPanelXtraUserControl.TabIndex = 0
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = My.Resources.Resources.Symbol_Restricted_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(708, 375)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(627, 375)
        Me.AcceptSimpleButton.Name = "AcceptSimpleButton"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AcceptSimpleButton.TabIndex = 2
        Me.AcceptSimpleButton.Text = "Aceptar"
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.ReorderPanelControl)
        Me.GeneralLayoutControl.Controls.Add(Me.TabPagesGridControl)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(786, 363)
        Me.GeneralLayoutControl.TabIndex = 3
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'ReorderPanelControl
        '
        Me.ReorderPanelControl.Controls.Add(Me.MoveDownSimpleButton)
        Me.ReorderPanelControl.Controls.Add(Me.MoveUpSimpleButton)
        Me.ReorderPanelControl.Location = New System.Drawing.Point(674, 12)
        Me.ReorderPanelControl.Name = "ReorderPanelControl"
        Me.ReorderPanelControl.Size = New System.Drawing.Size(100, 339)
        Me.ReorderPanelControl.TabIndex = 5
        '
        'MoveDownSimpleButton
        '
        Me.MoveDownSimpleButton.ImageIndex = 3
        Me.MoveDownSimpleButton.ImageList = Me.LargeImageCollection
        Me.MoveDownSimpleButton.Location = New System.Drawing.Point(32, 63)
        Me.MoveDownSimpleButton.Name = "MoveDownSimpleButton"
        Me.MoveDownSimpleButton.Size = New System.Drawing.Size(39, 38)
        Me.MoveDownSimpleButton.TabIndex = 1
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "1370044216_tab_remove.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "1370044242_tab_new.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "1370044264_tab.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Symbol Down.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Symbol Up.png")
        '
        'MoveUpSimpleButton
        '
        Me.MoveUpSimpleButton.ImageIndex = 4
        Me.MoveUpSimpleButton.ImageList = Me.LargeImageCollection
        Me.MoveUpSimpleButton.Location = New System.Drawing.Point(32, 19)
        Me.MoveUpSimpleButton.Name = "MoveUpSimpleButton"
        Me.MoveUpSimpleButton.Size = New System.Drawing.Size(39, 38)
        Me.MoveUpSimpleButton.TabIndex = 0
        '
        'TabPagesGridControl
        '
        Me.TabPagesGridControl.DataSource = Me.dvObjects
        Me.TabPagesGridControl.Location = New System.Drawing.Point(12, 12)
        Me.TabPagesGridControl.MainView = Me.TabPagesGridView
        Me.TabPagesGridControl.MenuManager = Me.RibbonControl
        Me.TabPagesGridControl.Name = "TabPagesGridControl"
        Me.TabPagesGridControl.Size = New System.Drawing.Size(658, 339)
        Me.TabPagesGridControl.TabIndex = 4
        Me.TabPagesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TabPagesGridView})
        '
        'dvObjects
        '
        Me.dvObjects.AllowDelete = False
        Me.dvObjects.AllowNew = False
        Me.dvObjects.RowFilter = "NUM_DOC >= 0"
        Me.dvObjects.Sort = "pageorder"
        Me.dvObjects.Table = Me.dtObjects
        '
        'dtObjects
        '
        Me.dtObjects.Columns.AddRange(New System.Data.DataColumn() {Me.num_doc, Me.pagename, Me.pagedescription, Me.pageorder})
        Me.dtObjects.TableName = "Objetos"
        '
        'num_doc
        '
        Me.num_doc.ColumnName = "num_doc"
        Me.num_doc.DataType = GetType(Integer)
        '
        'pagename
        '
        Me.pagename.ColumnName = "pagename"
        '
        'pagedescription
        '
        Me.pagedescription.ColumnName = "pagedescription"
        '
        'pageorder
        '
        Me.pageorder.ColumnName = "pageorder"
        Me.pageorder.DataType = GetType(Integer)
        '
        'TabPagesGridView
        '
        Me.TabPagesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colpagename, Me.colpagedescription, Me.colpageorder})
        Me.TabPagesGridView.GridControl = Me.TabPagesGridControl
        Me.TabPagesGridView.Name = "TabPagesGridView"
        Me.TabPagesGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabPagesGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.TabPagesGridView.OptionsCustomization.AllowFilter = False
        Me.TabPagesGridView.OptionsCustomization.AllowGroup = False
        Me.TabPagesGridView.OptionsCustomization.AllowSort = False
        Me.TabPagesGridView.OptionsView.ShowGroupPanel = False
        '
        'colpagename
        '
        Me.colpagename.Caption = "Nombre"
        Me.colpagename.FieldName = "pagename"
        Me.colpagename.Name = "colpagename"
        Me.colpagename.Visible = True
        Me.colpagename.VisibleIndex = 0
        '
        'colpagedescription
        '
        Me.colpagedescription.Caption = "Descripción"
        Me.colpagedescription.FieldName = "pagedescription"
        Me.colpagedescription.Name = "colpagedescription"
        Me.colpagedescription.Visible = True
        Me.colpagedescription.VisibleIndex = 1
        '
        'colpageorder
        '
        Me.colpageorder.Caption = "Orden"
        Me.colpageorder.FieldName = "pageorder"
        Me.colpageorder.Name = "colpageorder"
        Me.colpageorder.Visible = True
        Me.colpageorder.VisibleIndex = 2
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(786, 363)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TabPagesGridControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(662, 343)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ReorderPanelControl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(662, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(104, 343)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'ds
        '
        Me.ds.DataSetName = "NewDataSet"
        Me.ds.Locale = New System.Globalization.CultureInfo("es-MX")
        Me.ds.Tables.AddRange(New System.Data.DataTable() {Me.dtObjects})
        '
        'TabPagesRibbonPage
        '
        Me.TabPagesRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TabPagesRibbonPageGroup})
        Me.TabPagesRibbonPage.Name = "TabPagesRibbonPage"
        Me.TabPagesRibbonPage.Text = "Pestañas de Encabezado"
        '
        'TabPagesRibbonPageGroup
        '
        Me.TabPagesRibbonPageGroup.ItemLinks.Add(Me.AddTabpageBarButtonItem)
        Me.TabPagesRibbonPageGroup.ItemLinks.Add(Me.DeleteTabPageBarButtonItem)
        Me.TabPagesRibbonPageGroup.Name = "TabPagesRibbonPageGroup"
        Me.TabPagesRibbonPageGroup.Text = "Pestañas de Encabezado"
        '
        'AddTabpageBarButtonItem
        '
        Me.AddTabpageBarButtonItem.Caption = "Agregar"
        Me.AddTabpageBarButtonItem.Id = 8
        Me.AddTabpageBarButtonItem.LargeImageIndex = 1
        Me.AddTabpageBarButtonItem.Name = "AddTabpageBarButtonItem"
        ToolTipTitleItem9.Text = "Agregar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Agrega una nueva pestaña a la colección de pestañas de encabezado."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem9)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.AddTabpageBarButtonItem.SuperTip = SuperToolTip5
        '
        'DeleteTabPageBarButtonItem
        '
        Me.DeleteTabPageBarButtonItem.Caption = "Eliminar"
        Me.DeleteTabPageBarButtonItem.Id = 9
        Me.DeleteTabPageBarButtonItem.LargeImageIndex = 0
        Me.DeleteTabPageBarButtonItem.Name = "DeleteTabPageBarButtonItem"
        ToolTipTitleItem11.Text = "Eliminar"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Elimina la pestaña seleccionada de la colección de pestañas."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem10)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.DeleteTabPageBarButtonItem.SuperTip = SuperToolTip6
        '
        'PropertyGridControl1
        '
        Me.PropertyGridControl1.Location = New System.Drawing.Point(453, 12)
        Me.PropertyGridControl1.Name = "PropertyGridControl1"
        Me.PropertyGridControl1.Size = New System.Drawing.Size(317, 339)
        Me.PropertyGridControl1.TabIndex = 6
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 9
        Me.DeleteBarButtonItem.LargeImageIndex = 0
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem13.Text = "Eliminar"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Elimina la pestaña seleccionada de la colección de pestañas."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem11)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip7
        '
        'xEBC460011
        '
        Me.AcceptButton = Me.AcceptSimpleButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBC460011"
        Me.Text = "Configuración de Pestañas de Encabezado"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.ReorderPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReorderPanelControl.ResumeLayout(False)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPagesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dvObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabPagesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyGridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonsPanelXtraUserControl As DevExpress.XtraEditors.XtraUserControl
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabPagesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TabPagesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReorderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AddTabpageBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteTabPageBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents TabPagesRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TabPagesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MoveDownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MoveUpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PropertyGridControl1 As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents ds As DataSet
    Public WithEvents dtObjects As DataTable
    Friend WithEvents num_doc As DataColumn
    Friend WithEvents pagename As DataColumn
    Friend WithEvents pagedescription As DataColumn
    Friend WithEvents pageorder As DataColumn
    Friend WithEvents dvObjects As DataView
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents colpagename As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colpagedescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colpageorder As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
