Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC820010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC820010))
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
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.AdditionalGridControl = New DevExpress.XtraGrid.GridControl()
        Me.AdditionalGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ClaveGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NombreGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescripcionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IntegratorRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddIntegratorBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditIntegratorBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteIntegratorBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ComplementsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.MainBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SubsetsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ButtonsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TabsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExecuteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AdditionalGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddIntegratorBarButtonItem, Me.EditIntegratorBarButtonItem, Me.DeleteIntegratorBarButtonItem, Me.SubsetsBarButtonItem, Me.ButtonsBarButtonItem, Me.TabsBarButtonItem, Me.ExecuteBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.MainBookBarButtonItem, Me.SearchBarButtonItem, Me.BarButtonItem1})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.IntegratorRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.AdditionalGridControl)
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
        Me.LargeImageCollection.Images.SetKeyName(20, "Window Add.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Window Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "Window Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "Window.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "Documents.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "Symbol Configuration 2.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "SpreadSheet.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "1427253191_open-email.png")
        '
        'AdditionalGridControl
        '
        Me.AdditionalGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AdditionalGridControl.Location = New System.Drawing.Point(0, 0)
        Me.AdditionalGridControl.MainView = Me.AdditionalGridView
        Me.AdditionalGridControl.Name = "AdditionalGridControl"
        Me.AdditionalGridControl.Size = New System.Drawing.Size(782, 417)
        Me.AdditionalGridControl.TabIndex = 6
        Me.AdditionalGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.AdditionalGridView})
        '
        'AdditionalGridView
        '
        Me.AdditionalGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.ClaveGridColumn, Me.NombreGridColumn, Me.DescripcionGridColumn})
        Me.AdditionalGridView.GridControl = Me.AdditionalGridControl
        Me.AdditionalGridView.GroupPanelText = "Selecciona la columna por la cual quiere agrupar los registros"
        Me.AdditionalGridView.Name = "AdditionalGridView"
        Me.AdditionalGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdditionalGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.AdditionalGridView.OptionsBehavior.Editable = False
        Me.AdditionalGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.AdditionalGridView.OptionsView.ShowGroupPanel = False
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "num_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'ClaveGridColumn
        '
        Me.ClaveGridColumn.Caption = "Clave"
        Me.ClaveGridColumn.FieldName = "Clave"
        Me.ClaveGridColumn.Name = "ClaveGridColumn"
        Me.ClaveGridColumn.OptionsColumn.AllowEdit = False
        Me.ClaveGridColumn.OptionsColumn.AllowFocus = False
        Me.ClaveGridColumn.OptionsColumn.ReadOnly = True
        Me.ClaveGridColumn.Visible = True
        Me.ClaveGridColumn.VisibleIndex = 1
        '
        'NombreGridColumn
        '
        Me.NombreGridColumn.Caption = "Nombre de Configuración"
        Me.NombreGridColumn.FieldName = "Nombre"
        Me.NombreGridColumn.Name = "NombreGridColumn"
        Me.NombreGridColumn.OptionsColumn.AllowEdit = False
        Me.NombreGridColumn.OptionsColumn.AllowFocus = False
        Me.NombreGridColumn.OptionsColumn.ReadOnly = True
        Me.NombreGridColumn.Visible = True
        Me.NombreGridColumn.VisibleIndex = 2
        '
        'DescripcionGridColumn
        '
        Me.DescripcionGridColumn.Caption = "Descripción"
        Me.DescripcionGridColumn.FieldName = "Descripcion"
        Me.DescripcionGridColumn.Name = "DescripcionGridColumn"
        Me.DescripcionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescripcionGridColumn.OptionsColumn.AllowFocus = False
        Me.DescripcionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescripcionGridColumn.Visible = True
        Me.DescripcionGridColumn.VisibleIndex = 3
        '
        'IntegratorRibbonPage
        '
        Me.IntegratorRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.ComplementsRibbonPageGroup, Me.RibbonPageGroup1, Me.ToolsRibbonPageGroup})
        Me.IntegratorRibbonPage.Name = "IntegratorRibbonPage"
        Me.IntegratorRibbonPage.Text = "Configuracion Integrador"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddIntegratorBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditIntegratorBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteIntegratorBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'AddIntegratorBarButtonItem
        '
        Me.AddIntegratorBarButtonItem.Caption = "Agregar Integrador"
        Me.AddIntegratorBarButtonItem.Id = 8
        Me.AddIntegratorBarButtonItem.LargeImageIndex = 20
        Me.AddIntegratorBarButtonItem.Name = "AddIntegratorBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar Integrador"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Mediante este boton se abre una pantalla para que captura los datos para guardar" &
    " una nueva pantalla integradora."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddIntegratorBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditIntegratorBarButtonItem
        '
        Me.EditIntegratorBarButtonItem.Caption = "Editar Integrador"
        Me.EditIntegratorBarButtonItem.Id = 9
        Me.EditIntegratorBarButtonItem.LargeImageIndex = 22
        Me.EditIntegratorBarButtonItem.Name = "EditIntegratorBarButtonItem"
        ToolTipTitleItem3.Text = "Editar Integrador"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Mediante esta opcion puede cambiar la configuracion de la pantalla integradora s" &
    "eleccionada."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditIntegratorBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteIntegratorBarButtonItem
        '
        Me.DeleteIntegratorBarButtonItem.Caption = "Borrar Integrador"
        Me.DeleteIntegratorBarButtonItem.Id = 10
        Me.DeleteIntegratorBarButtonItem.LargeImageIndex = 21
        Me.DeleteIntegratorBarButtonItem.Name = "DeleteIntegratorBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar Integrador"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Borra la pantalla integradora seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteIntegratorBarButtonItem.SuperTip = SuperToolTip3
        '
        'ComplementsRibbonPageGroup
        '
        Me.ComplementsRibbonPageGroup.ItemLinks.Add(Me.MainBookBarButtonItem)
        Me.ComplementsRibbonPageGroup.ItemLinks.Add(Me.SubsetsBarButtonItem)
        Me.ComplementsRibbonPageGroup.ItemLinks.Add(Me.ButtonsBarButtonItem)
        Me.ComplementsRibbonPageGroup.ItemLinks.Add(Me.TabsBarButtonItem)
        Me.ComplementsRibbonPageGroup.ItemLinks.Add(Me.BarButtonItem1)
        Me.ComplementsRibbonPageGroup.Name = "ComplementsRibbonPageGroup"
        Me.ComplementsRibbonPageGroup.Text = "Complementos"
        '
        'MainBookBarButtonItem
        '
        Me.MainBookBarButtonItem.Caption = "Book Principal"
        Me.MainBookBarButtonItem.Description = "Book Principal"
        Me.MainBookBarButtonItem.Id = 17
        Me.MainBookBarButtonItem.LargeImageIndex = 17
        Me.MainBookBarButtonItem.Name = "MainBookBarButtonItem"
        ToolTipTitleItem7.Text = "Book Principal"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Abre una pantalla que sirve para indicar cual será el book principal que se edita" &
    "rá con la pantalla integradora."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.MainBookBarButtonItem.SuperTip = SuperToolTip4
        Me.MainBookBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SubsetsBarButtonItem
        '
        Me.SubsetsBarButtonItem.Caption = "SubConjuntos"
        Me.SubsetsBarButtonItem.Id = 11
        Me.SubsetsBarButtonItem.LargeImageIndex = 26
        Me.SubsetsBarButtonItem.Name = "SubsetsBarButtonItem"
        ToolTipTitleItem9.Text = "Subconjuntos"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Le permite configurar los subconjuntos que puede ver en la pantalla inicial admin" &
    "istradora de su integrador."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SubsetsBarButtonItem.SuperTip = SuperToolTip5
        '
        'ButtonsBarButtonItem
        '
        Me.ButtonsBarButtonItem.Caption = "Botones de Procesos"
        Me.ButtonsBarButtonItem.Id = 12
        Me.ButtonsBarButtonItem.LargeImageIndex = 25
        Me.ButtonsBarButtonItem.Name = "ButtonsBarButtonItem"
        ToolTipTitleItem11.Text = "Botones de Procesos"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Le permite configurar botones a las pantallas principales del integrador."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ButtonsBarButtonItem.SuperTip = SuperToolTip6
        '
        'TabsBarButtonItem
        '
        Me.TabsBarButtonItem.Caption = "Pestañas Relacionales"
        Me.TabsBarButtonItem.Id = 13
        Me.TabsBarButtonItem.LargeImageIndex = 24
        Me.TabsBarButtonItem.Name = "TabsBarButtonItem"
        ToolTipTitleItem13.Text = "Pestañas Relacionales"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Le permite crear pestaña con informacion de otros books relacionales."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.TabsBarButtonItem.SuperTip = SuperToolTip7
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Plantillas de correo"
        Me.BarButtonItem1.Id = 19
        Me.BarButtonItem1.LargeImageIndex = 30
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExecuteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Ejecutar"
        '
        'ExecuteBarButtonItem
        '
        Me.ExecuteBarButtonItem.Caption = "Ejecutar Integrador"
        Me.ExecuteBarButtonItem.Id = 14
        Me.ExecuteBarButtonItem.LargeImageIndex = 23
        Me.ExecuteBarButtonItem.Name = "ExecuteBarButtonItem"
        ToolTipTitleItem15.Text = "Ejecutar Integrador"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Ejecutar el integrador seleccionado."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ExecuteBarButtonItem.SuperTip = SuperToolTip8
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Id = 15
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 28
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem17.Text = "Vista Previa"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Muestra una vista previa a la impresion"
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip9
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 16
        Me.ExportExcelBarButtonItem.LargeImageIndex = 27
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem19.Text = "Exportar a Excel"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip10
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 18
        Me.SearchBarButtonItem.LargeImageIndex = 29
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC820010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC820010"
        Me.Text = "CONFIGURACION DE PANTALLA INTEGRADORA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdditionalGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AdditionalGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AdditionalGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents AdditionalGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClaveGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NombreGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescripcionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents AddIntegratorBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditIntegratorBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents IntegratorRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DeleteIntegratorBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SubsetsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ComplementsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ButtonsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TabsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExecuteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainBookBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
