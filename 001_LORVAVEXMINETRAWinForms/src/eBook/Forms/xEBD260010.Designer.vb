Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD260010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD260010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.WorkFlowBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GruposFirmantesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EjecutarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FirmasGeneralesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FirmasxRealizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FirmasRealizadasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HistorialDeFirmasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.CicloDeFirmasGridControl = New DevExpress.XtraGrid.GridControl()
        Me.CicloDeFirmasGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.codeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TipoCicloGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CicloDeFirmasGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CicloDeFirmasGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.Export2ExcelBarButtonItem, Me.SearchBarButtonItem, Me.EjecutarBarButtonItem, Me.GruposFirmantesBarButtonItem, Me.FirmasGeneralesBarButtonItem, Me.FirmasxRealizarBarButtonItem, Me.FirmasRealizadasBarButtonItem, Me.WorkFlowBarButtonItem, Me.HistorialDeFirmasBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 22
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(1229, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CicloDeFirmasGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(1229, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup4, Me.RibbonPageGroup3, Me.RibbonPageGroup5, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Administracion de Ciclos de Firmas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite agregar una configuracion de catalagos."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Northwind Systems"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem5.Text = "Editar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Permite Editar la configuracion del catalago seleccionado del grid."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Northwind Systems"
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem7)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.EditBarButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem11.Text = "Borrar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Mendiante esta opcion eliminaras el catalago seleccionado."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Northwind Systems"
        SuperToolTip5.Items.Add(ToolTipTitleItem11)
        SuperToolTip5.Items.Add(ToolTipItem8)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem12)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip5
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.WorkFlowBarButtonItem)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.GruposFirmantesBarButtonItem)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Grupos Firmantes"
        '
        'WorkFlowBarButtonItem
        '
        Me.WorkFlowBarButtonItem.Caption = "Pasos del flujo de trabajo"
        Me.WorkFlowBarButtonItem.Id = 19
        Me.WorkFlowBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.WorkFlowBarButtonItem.Name = "WorkFlowBarButtonItem"
        ToolTipTitleItem14.Text = "Flujo de Trabajo"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Permite configurar pasos de flujo de trabajo para el ciclo de firmas de tipo 2."
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "Northwind Systems"
        SuperToolTip6.Items.Add(ToolTipTitleItem14)
        SuperToolTip6.Items.Add(ToolTipItem9)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip6.Items.Add(ToolTipTitleItem15)
        Me.WorkFlowBarButtonItem.SuperTip = SuperToolTip6
        '
        'GruposFirmantesBarButtonItem
        '
        Me.GruposFirmantesBarButtonItem.Caption = "Ver Grupos Firmantes"
        Me.GruposFirmantesBarButtonItem.Id = 15
        Me.GruposFirmantesBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.GruposFirmantesBarButtonItem.Name = "GruposFirmantesBarButtonItem"
        ToolTipTitleItem16.Text = "Grupos Firmantes"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "permite configurar los grupos firmantes autorizados para el ciclo de firmas selec" &
    "cionado."
        ToolTipTitleItem17.LeftIndent = 6
        ToolTipTitleItem17.Text = "Northwind Systems"
        SuperToolTip7.Items.Add(ToolTipTitleItem16)
        SuperToolTip7.Items.Add(ToolTipItem10)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip7.Items.Add(ToolTipTitleItem17)
        Me.GruposFirmantesBarButtonItem.SuperTip = SuperToolTip7
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.EjecutarBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Ejecutar"
        Me.RibbonPageGroup3.Visible = False
        '
        'EjecutarBarButtonItem
        '
        Me.EjecutarBarButtonItem.Caption = "Ejecutar"
        Me.EjecutarBarButtonItem.Id = 14
        Me.EjecutarBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.EjecutarBarButtonItem.Name = "EjecutarBarButtonItem"
        ToolTipTitleItem3.Text = "Ejecutar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Permite hacer modificaciones a la configuracion del catalago en forma de arbol je" &
    "rárquico."
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "Northwind Systems"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip3.Items.Add(ToolTipTitleItem7)
        Me.EjecutarBarButtonItem.SuperTip = SuperToolTip3
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.FirmasGeneralesBarButtonItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.FirmasxRealizarBarButtonItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.FirmasRealizadasBarButtonItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.HistorialDeFirmasBarButtonItem)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "Reportes"
        '
        'FirmasGeneralesBarButtonItem
        '
        Me.FirmasGeneralesBarButtonItem.Caption = "Firmas Documentos"
        Me.FirmasGeneralesBarButtonItem.Id = 16
        Me.FirmasGeneralesBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.FirmasGeneralesBarButtonItem.Name = "FirmasGeneralesBarButtonItem"
        '
        'FirmasxRealizarBarButtonItem
        '
        Me.FirmasxRealizarBarButtonItem.Caption = "Documentos por Firmar"
        Me.FirmasxRealizarBarButtonItem.Id = 17
        Me.FirmasxRealizarBarButtonItem.ImageOptions.LargeImageIndex = 9
        Me.FirmasxRealizarBarButtonItem.Name = "FirmasxRealizarBarButtonItem"
        '
        'FirmasRealizadasBarButtonItem
        '
        Me.FirmasRealizadasBarButtonItem.Caption = "Documentos Firmados"
        Me.FirmasRealizadasBarButtonItem.Id = 18
        Me.FirmasRealizadasBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.FirmasRealizadasBarButtonItem.Name = "FirmasRealizadasBarButtonItem"
        '
        'HistorialDeFirmasBarButtonItem
        '
        Me.HistorialDeFirmasBarButtonItem.Caption = "Historial de Firmas"
        Me.HistorialDeFirmasBarButtonItem.Id = 20
        Me.HistorialDeFirmasBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.HistorialDeFirmasBarButtonItem.Name = "HistorialDeFirmasBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 12
        Me.Export2ExcelBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1377201756_AutocompleteEdit.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1377201756_AutocompleteAdd.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1377201756_Autocompletedeleted.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1377297765_Perspective Button - Go.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "groups_folder.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Report Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Report Edit.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Report Information 2.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Chart Dots.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Report Schedule.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Report Edit 2.png")
        '
        'CicloDeFirmasGridControl
        '
        Me.CicloDeFirmasGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CicloDeFirmasGridControl.Location = New System.Drawing.Point(0, 0)
        Me.CicloDeFirmasGridControl.MainView = Me.CicloDeFirmasGridView
        Me.CicloDeFirmasGridControl.MenuManager = Me.RibbonControl
        Me.CicloDeFirmasGridControl.Name = "CicloDeFirmasGridControl"
        Me.CicloDeFirmasGridControl.Size = New System.Drawing.Size(1229, 418)
        Me.CicloDeFirmasGridControl.TabIndex = 0
        Me.CicloDeFirmasGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CicloDeFirmasGridView})
        '
        'CicloDeFirmasGridView
        '
        Me.CicloDeFirmasGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.NameGridColumn, Me.codeGridColumn, Me.DescriptionGridColumn, Me.BookGridColumn, Me.TipoCicloGridColumn})
        Me.CicloDeFirmasGridView.GridControl = Me.CicloDeFirmasGridControl
        Me.CicloDeFirmasGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.CicloDeFirmasGridView.Name = "CicloDeFirmasGridView"
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "NUM_DOC"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "Nombre"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 2
        '
        'codeGridColumn
        '
        Me.codeGridColumn.Caption = "Clave"
        Me.codeGridColumn.FieldName = "Clave"
        Me.codeGridColumn.Name = "codeGridColumn"
        Me.codeGridColumn.OptionsColumn.AllowEdit = False
        Me.codeGridColumn.OptionsColumn.ReadOnly = True
        Me.codeGridColumn.Visible = True
        Me.codeGridColumn.VisibleIndex = 1
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripcion"
        Me.DescriptionGridColumn.FieldName = "Descripcion"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 3
        '
        'BookGridColumn
        '
        Me.BookGridColumn.Caption = "Book"
        Me.BookGridColumn.FieldName = "Catalogo"
        Me.BookGridColumn.Name = "BookGridColumn"
        Me.BookGridColumn.OptionsColumn.AllowEdit = False
        Me.BookGridColumn.OptionsColumn.ReadOnly = True
        Me.BookGridColumn.Visible = True
        Me.BookGridColumn.VisibleIndex = 4
        '
        'TipoCicloGridColumn
        '
        Me.TipoCicloGridColumn.Caption = "Tipo de Ciclo"
        Me.TipoCicloGridColumn.FieldName = "TipoDeCiclo"
        Me.TipoCicloGridColumn.Name = "TipoCicloGridColumn"
        Me.TipoCicloGridColumn.OptionsColumn.AllowEdit = False
        Me.TipoCicloGridColumn.OptionsColumn.ReadOnly = True
        Me.TipoCicloGridColumn.Visible = True
        Me.TipoCicloGridColumn.VisibleIndex = 5
        '
        'xEBD260010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1229, 579)
        Me.Name = "xEBD260010"
        Me.Text = "Administracion de Ciclos de Firmas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CicloDeFirmasGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CicloDeFirmasGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents CicloDeFirmasGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents CicloDeFirmasGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents codeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TipoCicloGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EjecutarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GruposFirmantesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FirmasGeneralesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FirmasxRealizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FirmasRealizadasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents WorkFlowBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents HistorialDeFirmasBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
