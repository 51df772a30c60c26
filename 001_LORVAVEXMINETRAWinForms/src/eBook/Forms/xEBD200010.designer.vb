Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD200010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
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
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD200010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExecuteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.CatalagosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RelCuentaDeptoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CapturaContableBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CierreBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OpenBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PolizasBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.PolizasxFechaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PolizasxFechaResumidoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PolizasxFechaResumenDeptoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxiliaresBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.AuxMensualBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxiliarMensualDeptoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxiliarMensualDeptoNivelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxAnualBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxiliarAnualDeptoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AuxiliarAnualDeptoNivelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EstadosResultadosBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.EstadoDeResultadosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EstadoDeResultadosxDeptoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BalanzasBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.RportBalanzaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BalanzaAnualBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BalanceGeneralBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.InstallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UnInstallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SystemGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SystemGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ClaveGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NombreGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescripcionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdCatalogoCuentasGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CatalagoContableRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IdCatalogoDeptosGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CatalagodeptosRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IdBookPolizasGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookPolizasRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IdBookSaldosGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookSaldosRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IdCapturaContableGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CapturaContableRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(xEBD230010), True, True)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SystemGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatalagoContableRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CatalagodeptosRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookPolizasRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookSaldosRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CapturaContableRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.Export2ExcelBarButtonItem, Me.SearchBarButtonItem, Me.CatalagosBarButtonItem, Me.CierreBarButtonItem, Me.ExecuteBarButtonItem, Me.RportBalanzaBarButtonItem, Me.PolizasxFechaBarButtonItem, Me.PolizasxFechaResumidoBarButtonItem, Me.AuxMensualBarButtonItem, Me.AuxAnualBarButtonItem, Me.InstallBarButtonItem, Me.UnInstallBarButtonItem, Me.OpenBarButtonItem, Me.CapturaContableBarButtonItem, Me.RelCuentaDeptoBarButtonItem, Me.BalanzaAnualBarButtonItem, Me.AuxiliarMensualDeptoBarButtonItem, Me.AuxiliarMensualDeptoNivelBarButtonItem, Me.AuxiliarAnualDeptoBarButtonItem, Me.AuxiliarAnualDeptoNivelBarButtonItem, Me.PolizasxFechaResumenDeptoBarButtonItem, Me.EstadoDeResultadosBarButtonItem, Me.EstadoDeResultadosxDeptoBarButtonItem, Me.BalanceGeneralBarButtonItem, Me.BalanzasBarSubItem, Me.EstadosResultadosBarSubItem, Me.PolizasBarSubItem, Me.AuxiliaresBarSubItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 55
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(868, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SystemGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(868, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(5, "1487648801_order-history.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(6, "1487647236_sales-report.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(7, "1487648885_Upline.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup4, Me.RibbonPageGroup3, Me.RibbonPageGroup5, Me.RibbonPageGroup6, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Sistemas contables"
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
        Me.AddBarButtonItem.LargeImageIndex = 1
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 0
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.ItemLinks.Add(Me.ExecuteBarButtonItem)
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.Text = "Ejecutar"
        '
        'ExecuteBarButtonItem
        '
        Me.ExecuteBarButtonItem.Caption = "Ejecutar"
        Me.ExecuteBarButtonItem.Id = 19
        Me.ExecuteBarButtonItem.LargeImageIndex = 7
        Me.ExecuteBarButtonItem.Name = "ExecuteBarButtonItem"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.CatalagosBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.RelCuentaDeptoBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.CapturaContableBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.CierreBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.OpenBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Herramientas"
        '
        'CatalagosBarButtonItem
        '
        Me.CatalagosBarButtonItem.Caption = "Configuración de Catálogos"
        Me.CatalagosBarButtonItem.Id = 14
        Me.CatalagosBarButtonItem.LargeImageIndex = 6
        Me.CatalagosBarButtonItem.Name = "CatalagosBarButtonItem"
        '
        'RelCuentaDeptoBarButtonItem
        '
        Me.RelCuentaDeptoBarButtonItem.Caption = "Relación Cuenta - Departamento"
        Me.RelCuentaDeptoBarButtonItem.Id = 37
        Me.RelCuentaDeptoBarButtonItem.LargeImageIndex = 19
        Me.RelCuentaDeptoBarButtonItem.Name = "RelCuentaDeptoBarButtonItem"
        ToolTipTitleItem1.Text = "Relación Cuenta - Departamento"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Abre una pantalla para que relaciones las cuentas del sistema contable con sus de" & _
    "partamentos. Sirve para restringir los departamentos que puede utilizar cada cue" & _
    "nta."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.RelCuentaDeptoBarButtonItem.SuperTip = SuperToolTip1
        '
        'CapturaContableBarButtonItem
        '
        Me.CapturaContableBarButtonItem.Caption = "Configuración Captura Contable"
        Me.CapturaContableBarButtonItem.Id = 35
        Me.CapturaContableBarButtonItem.LargeImageIndex = 18
        Me.CapturaContableBarButtonItem.Name = "CapturaContableBarButtonItem"
        '
        'CierreBarButtonItem
        '
        Me.CierreBarButtonItem.Caption = "Cierre de mes"
        Me.CierreBarButtonItem.Id = 16
        Me.CierreBarButtonItem.LargeImageIndex = 8
        Me.CierreBarButtonItem.Name = "CierreBarButtonItem"
        '
        'OpenBarButtonItem
        '
        Me.OpenBarButtonItem.Caption = "Abrir mes"
        Me.OpenBarButtonItem.Id = 34
        Me.OpenBarButtonItem.LargeImageIndex = 17
        Me.OpenBarButtonItem.Name = "OpenBarButtonItem"
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.ItemLinks.Add(Me.PolizasBarSubItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.AuxiliaresBarSubItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.EstadosResultadosBarSubItem)
        Me.RibbonPageGroup5.ItemLinks.Add(Me.BalanzasBarSubItem)
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.Text = "Reportes"
        '
        'PolizasBarSubItem
        '
        Me.PolizasBarSubItem.Caption = "Pólizas"
        Me.PolizasBarSubItem.Id = 53
        Me.PolizasBarSubItem.ImageIndex = 4
        Me.PolizasBarSubItem.LargeImageIndex = 12
        Me.PolizasBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PolizasxFechaBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PolizasxFechaResumidoBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PolizasxFechaResumenDeptoBarButtonItem)})
        Me.PolizasBarSubItem.Name = "PolizasBarSubItem"
        '
        'PolizasxFechaBarButtonItem
        '
        Me.PolizasxFechaBarButtonItem.Caption = "Pólizas x Fecha"
        Me.PolizasxFechaBarButtonItem.Id = 21
        Me.PolizasxFechaBarButtonItem.ImageIndex = 4
        Me.PolizasxFechaBarButtonItem.LargeImageIndex = 14
        Me.PolizasxFechaBarButtonItem.Name = "PolizasxFechaBarButtonItem"
        '
        'PolizasxFechaResumidoBarButtonItem
        '
        Me.PolizasxFechaResumidoBarButtonItem.Caption = "Pólizas x Fecha Resumido"
        Me.PolizasxFechaResumidoBarButtonItem.Id = 22
        Me.PolizasxFechaResumidoBarButtonItem.ImageIndex = 4
        Me.PolizasxFechaResumidoBarButtonItem.LargeImageIndex = 13
        Me.PolizasxFechaResumidoBarButtonItem.Name = "PolizasxFechaResumidoBarButtonItem"
        '
        'PolizasxFechaResumenDeptoBarButtonItem
        '
        Me.PolizasxFechaResumenDeptoBarButtonItem.Caption = "Pólizas x Fecha Resumen Depto"
        Me.PolizasxFechaResumenDeptoBarButtonItem.Id = 43
        Me.PolizasxFechaResumenDeptoBarButtonItem.ImageIndex = 4
        Me.PolizasxFechaResumenDeptoBarButtonItem.LargeImageIndex = 22
        Me.PolizasxFechaResumenDeptoBarButtonItem.Name = "PolizasxFechaResumenDeptoBarButtonItem"
        '
        'AuxiliaresBarSubItem
        '
        Me.AuxiliaresBarSubItem.Caption = "Auxiliares"
        Me.AuxiliaresBarSubItem.Id = 54
        Me.AuxiliaresBarSubItem.ImageIndex = 6
        Me.AuxiliaresBarSubItem.LargeImageIndex = 22
        Me.AuxiliaresBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.AuxMensualBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AuxiliarMensualDeptoBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AuxiliarMensualDeptoNivelBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AuxAnualBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AuxiliarAnualDeptoBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AuxiliarAnualDeptoNivelBarButtonItem)})
        Me.AuxiliaresBarSubItem.Name = "AuxiliaresBarSubItem"
        '
        'AuxMensualBarButtonItem
        '
        Me.AuxMensualBarButtonItem.Caption = "Auxiliar Mensual"
        Me.AuxMensualBarButtonItem.Id = 23
        Me.AuxMensualBarButtonItem.ImageIndex = 6
        Me.AuxMensualBarButtonItem.LargeImageIndex = 11
        Me.AuxMensualBarButtonItem.Name = "AuxMensualBarButtonItem"
        '
        'AuxiliarMensualDeptoBarButtonItem
        '
        Me.AuxiliarMensualDeptoBarButtonItem.Caption = "Auxiliar Mensual Depto"
        Me.AuxiliarMensualDeptoBarButtonItem.Id = 39
        Me.AuxiliarMensualDeptoBarButtonItem.ImageIndex = 6
        Me.AuxiliarMensualDeptoBarButtonItem.LargeImageIndex = 26
        Me.AuxiliarMensualDeptoBarButtonItem.Name = "AuxiliarMensualDeptoBarButtonItem"
        '
        'AuxiliarMensualDeptoNivelBarButtonItem
        '
        Me.AuxiliarMensualDeptoNivelBarButtonItem.Caption = "Auxiliar Mensual Depto Nivel"
        Me.AuxiliarMensualDeptoNivelBarButtonItem.Id = 40
        Me.AuxiliarMensualDeptoNivelBarButtonItem.ImageIndex = 6
        Me.AuxiliarMensualDeptoNivelBarButtonItem.LargeImageIndex = 25
        Me.AuxiliarMensualDeptoNivelBarButtonItem.Name = "AuxiliarMensualDeptoNivelBarButtonItem"
        '
        'AuxAnualBarButtonItem
        '
        Me.AuxAnualBarButtonItem.Caption = "Auxiliar Anual"
        Me.AuxAnualBarButtonItem.Id = 24
        Me.AuxAnualBarButtonItem.ImageIndex = 6
        Me.AuxAnualBarButtonItem.LargeImageIndex = 10
        Me.AuxAnualBarButtonItem.Name = "AuxAnualBarButtonItem"
        '
        'AuxiliarAnualDeptoBarButtonItem
        '
        Me.AuxiliarAnualDeptoBarButtonItem.Caption = "Auxiliar Anual Depto"
        Me.AuxiliarAnualDeptoBarButtonItem.Id = 41
        Me.AuxiliarAnualDeptoBarButtonItem.ImageIndex = 6
        Me.AuxiliarAnualDeptoBarButtonItem.LargeImageIndex = 27
        Me.AuxiliarAnualDeptoBarButtonItem.Name = "AuxiliarAnualDeptoBarButtonItem"
        '
        'AuxiliarAnualDeptoNivelBarButtonItem
        '
        Me.AuxiliarAnualDeptoNivelBarButtonItem.Caption = "Auxiliar Anual Depto Nivel"
        Me.AuxiliarAnualDeptoNivelBarButtonItem.Id = 42
        Me.AuxiliarAnualDeptoNivelBarButtonItem.ImageIndex = 6
        Me.AuxiliarAnualDeptoNivelBarButtonItem.LargeImageIndex = 24
        Me.AuxiliarAnualDeptoNivelBarButtonItem.Name = "AuxiliarAnualDeptoNivelBarButtonItem"
        '
        'EstadosResultadosBarSubItem
        '
        Me.EstadosResultadosBarSubItem.Caption = "Estados de Resultados"
        Me.EstadosResultadosBarSubItem.Id = 52
        Me.EstadosResultadosBarSubItem.ImageIndex = 5
        Me.EstadosResultadosBarSubItem.LargeImageIndex = 28
        Me.EstadosResultadosBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EstadoDeResultadosBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EstadoDeResultadosxDeptoBarButtonItem)})
        Me.EstadosResultadosBarSubItem.Name = "EstadosResultadosBarSubItem"
        '
        'EstadoDeResultadosBarButtonItem
        '
        Me.EstadoDeResultadosBarButtonItem.Caption = "Estado de Resultados"
        Me.EstadoDeResultadosBarButtonItem.Id = 44
        Me.EstadoDeResultadosBarButtonItem.ImageIndex = 5
        Me.EstadoDeResultadosBarButtonItem.LargeImageIndex = 20
        Me.EstadoDeResultadosBarButtonItem.Name = "EstadoDeResultadosBarButtonItem"
        '
        'EstadoDeResultadosxDeptoBarButtonItem
        '
        Me.EstadoDeResultadosxDeptoBarButtonItem.Caption = "Estado de Resultados x Depto"
        Me.EstadoDeResultadosxDeptoBarButtonItem.Id = 45
        Me.EstadoDeResultadosxDeptoBarButtonItem.ImageIndex = 5
        Me.EstadoDeResultadosxDeptoBarButtonItem.LargeImageIndex = 23
        Me.EstadoDeResultadosxDeptoBarButtonItem.Name = "EstadoDeResultadosxDeptoBarButtonItem"
        '
        'BalanzasBarSubItem
        '
        Me.BalanzasBarSubItem.Caption = "Balanzas"
        Me.BalanzasBarSubItem.Id = 51
        Me.BalanzasBarSubItem.ImageIndex = 7
        Me.BalanzasBarSubItem.LargeImageIndex = 25
        Me.BalanzasBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.RportBalanzaBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BalanzaAnualBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BalanceGeneralBarButtonItem)})
        Me.BalanzasBarSubItem.Name = "BalanzasBarSubItem"
        '
        'RportBalanzaBarButtonItem
        '
        Me.RportBalanzaBarButtonItem.Caption = "Balanza de Comprobación"
        Me.RportBalanzaBarButtonItem.Id = 20
        Me.RportBalanzaBarButtonItem.ImageIndex = 7
        Me.RportBalanzaBarButtonItem.LargeImageIndex = 9
        Me.RportBalanzaBarButtonItem.Name = "RportBalanzaBarButtonItem"
        '
        'BalanzaAnualBarButtonItem
        '
        Me.BalanzaAnualBarButtonItem.Caption = "Balanza Anual"
        Me.BalanzaAnualBarButtonItem.Id = 38
        Me.BalanzaAnualBarButtonItem.ImageIndex = 7
        Me.BalanzaAnualBarButtonItem.LargeImageIndex = 21
        Me.BalanzaAnualBarButtonItem.Name = "BalanzaAnualBarButtonItem"
        '
        'BalanceGeneralBarButtonItem
        '
        Me.BalanceGeneralBarButtonItem.Caption = "Balance General"
        Me.BalanceGeneralBarButtonItem.Id = 46
        Me.BalanceGeneralBarButtonItem.ImageIndex = 7
        Me.BalanceGeneralBarButtonItem.Name = "BalanceGeneralBarButtonItem"
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.ItemLinks.Add(Me.InstallBarButtonItem)
        Me.RibbonPageGroup6.ItemLinks.Add(Me.UnInstallBarButtonItem)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.Text = "Opciones del Menú"
        '
        'InstallBarButtonItem
        '
        Me.InstallBarButtonItem.Caption = "Instalar en el menú"
        Me.InstallBarButtonItem.Id = 25
        Me.InstallBarButtonItem.LargeImageIndex = 15
        Me.InstallBarButtonItem.Name = "InstallBarButtonItem"
        '
        'UnInstallBarButtonItem
        '
        Me.UnInstallBarButtonItem.Caption = "Desinstalar del menú"
        Me.UnInstallBarButtonItem.Id = 26
        Me.UnInstallBarButtonItem.LargeImageIndex = 16
        Me.UnInstallBarButtonItem.Name = "UnInstallBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Opciones"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista previa"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.LargeImageIndex = 4
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 12
        Me.Export2ExcelBarButtonItem.LargeImageIndex = 3
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 13
        Me.SearchBarButtonItem.LargeImageIndex = 5
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'SystemGridControl
        '
        Me.SystemGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SystemGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SystemGridControl.MainView = Me.SystemGridView
        Me.SystemGridControl.MenuManager = Me.RibbonControl
        Me.SystemGridControl.Name = "SystemGridControl"
        Me.SystemGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CatalagoContableRepositoryItemLookUpEdit, Me.CatalagodeptosRepositoryItemLookUpEdit, Me.BookPolizasRepositoryItemLookUpEdit, Me.BookSaldosRepositoryItemLookUpEdit, Me.CapturaContableRepositoryItemLookUpEdit})
        Me.SystemGridControl.Size = New System.Drawing.Size(868, 417)
        Me.SystemGridControl.TabIndex = 0
        Me.SystemGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SystemGridView})
        '
        'SystemGridView
        '
        Me.SystemGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.ClaveGridColumn, Me.NombreGridColumn, Me.DescripcionGridColumn, Me.IdCatalogoCuentasGridColumn, Me.IdCatalogoDeptosGridColumn, Me.IdBookPolizasGridColumn, Me.IdBookSaldosGridColumn, Me.IdCapturaContableGridColumn})
        Me.SystemGridView.GridControl = Me.SystemGridControl
        Me.SystemGridView.GroupPanelText = "Arrastre una columna aquí para agrupar por dicha columna."
        Me.SystemGridView.Name = "SystemGridView"
        Me.SystemGridView.OptionsBehavior.Editable = False
        Me.SystemGridView.OptionsBehavior.ReadOnly = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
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
        Me.ClaveGridColumn.OptionsColumn.ReadOnly = True
        Me.ClaveGridColumn.Visible = True
        Me.ClaveGridColumn.VisibleIndex = 1
        '
        'NombreGridColumn
        '
        Me.NombreGridColumn.Caption = "Nombre"
        Me.NombreGridColumn.FieldName = "Nombre"
        Me.NombreGridColumn.Name = "NombreGridColumn"
        Me.NombreGridColumn.OptionsColumn.AllowEdit = False
        Me.NombreGridColumn.OptionsColumn.ReadOnly = True
        Me.NombreGridColumn.Visible = True
        Me.NombreGridColumn.VisibleIndex = 2
        '
        'DescripcionGridColumn
        '
        Me.DescripcionGridColumn.Caption = "Descripcion"
        Me.DescripcionGridColumn.FieldName = "Descripcion"
        Me.DescripcionGridColumn.Name = "DescripcionGridColumn"
        Me.DescripcionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescripcionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescripcionGridColumn.Visible = True
        Me.DescripcionGridColumn.VisibleIndex = 3
        '
        'IdCatalogoCuentasGridColumn
        '
        Me.IdCatalogoCuentasGridColumn.Caption = "Catalogo Cuentas"
        Me.IdCatalogoCuentasGridColumn.ColumnEdit = Me.CatalagoContableRepositoryItemLookUpEdit
        Me.IdCatalogoCuentasGridColumn.FieldName = "IdCatalogoCuentas"
        Me.IdCatalogoCuentasGridColumn.Name = "IdCatalogoCuentasGridColumn"
        Me.IdCatalogoCuentasGridColumn.OptionsColumn.AllowEdit = False
        Me.IdCatalogoCuentasGridColumn.OptionsColumn.ReadOnly = True
        Me.IdCatalogoCuentasGridColumn.Visible = True
        Me.IdCatalogoCuentasGridColumn.VisibleIndex = 4
        '
        'CatalagoContableRepositoryItemLookUpEdit
        '
        Me.CatalagoContableRepositoryItemLookUpEdit.AutoHeight = False
        Me.CatalagoContableRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CatalagoContableRepositoryItemLookUpEdit.Name = "CatalagoContableRepositoryItemLookUpEdit"
        '
        'IdCatalogoDeptosGridColumn
        '
        Me.IdCatalogoDeptosGridColumn.Caption = "Catalogo Deptos"
        Me.IdCatalogoDeptosGridColumn.ColumnEdit = Me.CatalagodeptosRepositoryItemLookUpEdit
        Me.IdCatalogoDeptosGridColumn.FieldName = "IdCatalogoDeptos"
        Me.IdCatalogoDeptosGridColumn.Name = "IdCatalogoDeptosGridColumn"
        Me.IdCatalogoDeptosGridColumn.OptionsColumn.AllowEdit = False
        Me.IdCatalogoDeptosGridColumn.OptionsColumn.ReadOnly = True
        Me.IdCatalogoDeptosGridColumn.Visible = True
        Me.IdCatalogoDeptosGridColumn.VisibleIndex = 5
        '
        'CatalagodeptosRepositoryItemLookUpEdit
        '
        Me.CatalagodeptosRepositoryItemLookUpEdit.AutoHeight = False
        Me.CatalagodeptosRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CatalagodeptosRepositoryItemLookUpEdit.Name = "CatalagodeptosRepositoryItemLookUpEdit"
        '
        'IdBookPolizasGridColumn
        '
        Me.IdBookPolizasGridColumn.Caption = "Book Polizas"
        Me.IdBookPolizasGridColumn.ColumnEdit = Me.BookPolizasRepositoryItemLookUpEdit
        Me.IdBookPolizasGridColumn.FieldName = "IdBookPolizas"
        Me.IdBookPolizasGridColumn.Name = "IdBookPolizasGridColumn"
        Me.IdBookPolizasGridColumn.OptionsColumn.AllowEdit = False
        Me.IdBookPolizasGridColumn.OptionsColumn.ReadOnly = True
        Me.IdBookPolizasGridColumn.Visible = True
        Me.IdBookPolizasGridColumn.VisibleIndex = 6
        '
        'BookPolizasRepositoryItemLookUpEdit
        '
        Me.BookPolizasRepositoryItemLookUpEdit.AutoHeight = False
        Me.BookPolizasRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookPolizasRepositoryItemLookUpEdit.Name = "BookPolizasRepositoryItemLookUpEdit"
        '
        'IdBookSaldosGridColumn
        '
        Me.IdBookSaldosGridColumn.Caption = "Book Saldos"
        Me.IdBookSaldosGridColumn.ColumnEdit = Me.BookSaldosRepositoryItemLookUpEdit
        Me.IdBookSaldosGridColumn.FieldName = "IdBookSaldos"
        Me.IdBookSaldosGridColumn.Name = "IdBookSaldosGridColumn"
        Me.IdBookSaldosGridColumn.OptionsColumn.AllowEdit = False
        Me.IdBookSaldosGridColumn.OptionsColumn.ReadOnly = True
        Me.IdBookSaldosGridColumn.Visible = True
        Me.IdBookSaldosGridColumn.VisibleIndex = 7
        '
        'BookSaldosRepositoryItemLookUpEdit
        '
        Me.BookSaldosRepositoryItemLookUpEdit.AutoHeight = False
        Me.BookSaldosRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookSaldosRepositoryItemLookUpEdit.Name = "BookSaldosRepositoryItemLookUpEdit"
        '
        'IdCapturaContableGridColumn
        '
        Me.IdCapturaContableGridColumn.Caption = "Captura Contable"
        Me.IdCapturaContableGridColumn.ColumnEdit = Me.CapturaContableRepositoryItemLookUpEdit
        Me.IdCapturaContableGridColumn.FieldName = "IdCapturaContable"
        Me.IdCapturaContableGridColumn.Name = "IdCapturaContableGridColumn"
        Me.IdCapturaContableGridColumn.OptionsColumn.AllowEdit = False
        Me.IdCapturaContableGridColumn.OptionsColumn.ReadOnly = True
        Me.IdCapturaContableGridColumn.Visible = True
        Me.IdCapturaContableGridColumn.VisibleIndex = 8
        '
        'CapturaContableRepositoryItemLookUpEdit
        '
        Me.CapturaContableRepositoryItemLookUpEdit.AutoHeight = False
        Me.CapturaContableRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CapturaContableRepositoryItemLookUpEdit.Name = "CapturaContableRepositoryItemLookUpEdit"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "1378158550_Bank.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "1378158550_Basnk.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "1378158550_Bassnk.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1378245962_cabinet.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "1378246182_Perspective Button - Go.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "1379132458_Calendar.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "1379997682_sales-report.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "1380146885_report.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "1380146912_gnome-mime-application-vnd.lotus-1-2-3.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "1380146924_product-sales-report.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "1380146974_config-date.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "1380146993_config-date.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "1380229446_Install1.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "1380229447_Uninstall_Tool.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Open.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "accounting_icon.jpg")
        Me.LargeImageCollection.Images.SetKeyName(19, "Rename.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "1487647236_sales-report.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "1487648440_balance.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "1487647236_sales-report.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "1487648690_distributor-report.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "1487648863_Rank-History.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "1487648885_Upline.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "1487648726_6.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "1487650519_piechart.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "1487648801_order-history.png")
        '
        'xEBD200010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 579)
        Me.Name = "xEBD200010"
        Me.Text = "Configuracion de sistemas contables"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SystemGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatalagoContableRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CatalagodeptosRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookPolizasRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookSaldosRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CapturaContableRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SystemGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SystemGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClaveGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NombreGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescripcionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdCatalogoCuentasGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdCatalogoDeptosGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdBookPolizasGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdBookSaldosGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdCapturaContableGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CatalagosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents CierreBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExecuteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RportBalanzaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PolizasxFechaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PolizasxFechaResumidoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxMensualBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxAnualBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup6 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents InstallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UnInstallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OpenBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CapturaContableBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CatalagoContableRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents CatalagodeptosRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents BookPolizasRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents BookSaldosRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents CapturaContableRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RelCuentaDeptoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BalanzaAnualBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxiliarMensualDeptoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxiliarMensualDeptoNivelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxiliarAnualDeptoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuxiliarAnualDeptoNivelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PolizasxFechaResumenDeptoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EstadoDeResultadosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EstadoDeResultadosxDeptoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BalanceGeneralBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Private WithEvents SplashScreenManager1 As DevExpress.XtraSplashScreen.SplashScreenManager
    Friend WithEvents BalanzasBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents EstadosResultadosBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PolizasBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents AuxiliaresBarSubItem As DevExpress.XtraBars.BarSubItem
End Class
End Namespace
