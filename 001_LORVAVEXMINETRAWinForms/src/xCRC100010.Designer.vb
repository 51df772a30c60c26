<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC100010
    Inherits MinetraGeneralXtraForm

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
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem50 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem51 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem52 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem30 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem53 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem54 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem55 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC100010))
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem56 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem57 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem59 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem22 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem60 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem61 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem23 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem62 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.components = New System.ComponentModel.Container()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TopToolsBar = New DevExpress.XtraBars.Bar()
        Me.NewClientBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.EditClientBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.DeleteClientBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.RegisterCallBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.AddFollowUpBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.FollowUpHistoryBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExcelExportBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ClientTreeBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.TopMenuBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.InstruccionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.NombreComercialBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ClaveBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.EjecutivoBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RFCBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GiroBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.EstadoBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SelectAllRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CompanySearchXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.CompanySearchXtraUserControl()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "9.0.30729.1"
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "DevExpress Style"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.TopToolsBar, Me.TopMenuBar})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("430bf02b-bc96-4c31-bd8e-85b0ddf38315"))})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.SmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem, Me.BarLargeButtonItem1, Me.RegisterCallBarLargeButtonItem, Me.AddFollowUpBarLargeButtonItem, Me.InstruccionBarStaticItem, Me.NombreComercialBarEditItem, Me.SearchBarButtonItem, Me.ClaveBarEditItem, Me.EjecutivoBarEditItem, Me.RFCBarEditItem, Me.GiroBarEditItem, Me.EstadoBarEditItem, Me.FollowUpHistoryBarLargeButtonItem, Me.FormTitleBarStaticItem, Me.NewClientBarLargeButtonItem, Me.ExcelExportBarLargeButtonItem, Me.EditClientBarLargeButtonItem, Me.DeleteClientBarLargeButtonItem, Me.ExitBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem, Me.BarButtonItem1, Me.ClientTreeBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TopMenuBar
        Me.GeneralBarManager.MaxItemId = 43
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5, Me.RepositoryItemTextEdit6})
        '
        'TopToolsBar
        '
        Me.TopToolsBar.BarName = "Tools"
        Me.TopToolsBar.DockCol = 0
        Me.TopToolsBar.DockRow = 1
        Me.TopToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.NewClientBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EditClientBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteClientBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RegisterCallBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.AddFollowUpBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.FollowUpHistoryBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExcelExportBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ClientTreeBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.TopToolsBar.OptionsBar.AllowQuickCustomization = False
        Me.TopToolsBar.OptionsBar.DrawDragBorder = False
        Me.TopToolsBar.OptionsBar.MultiLine = True
        Me.TopToolsBar.OptionsBar.UseWholeRow = True
        Me.TopToolsBar.Text = "Tools"
        '
        'NewClientBarLargeButtonItem
        '
        Me.NewClientBarLargeButtonItem.Caption = "Nuevo"
        Me.NewClientBarLargeButtonItem.Id = 35
        Me.NewClientBarLargeButtonItem.LargeImageIndex = 0
        Me.NewClientBarLargeButtonItem.Name = "NewClientBarLargeButtonItem"
        ToolTipTitleItem18.Text = "Nuevo cliente"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Entra a una forma para capturar los datos de una nueva empresa."
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "Fabrikam"
        SuperToolTip3.Items.Add(ToolTipTitleItem18)
        SuperToolTip3.Items.Add(ToolTipItem15)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem19)
        Me.NewClientBarLargeButtonItem.SuperTip = SuperToolTip3
        '
        'EditClientBarLargeButtonItem
        '
        Me.EditClientBarLargeButtonItem.Caption = "Editar"
        Me.EditClientBarLargeButtonItem.Id = 37
        Me.EditClientBarLargeButtonItem.LargeImageIndex = 1
        Me.EditClientBarLargeButtonItem.Name = "EditClientBarLargeButtonItem"
        ToolTipTitleItem20.Text = "Editar"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Entra a una forma que permite editar los datos de una empresa."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "Fabrikam"
        SuperToolTip4.Items.Add(ToolTipTitleItem20)
        SuperToolTip4.Items.Add(ToolTipItem16)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip4.Items.Add(ToolTipTitleItem21)
        Me.EditClientBarLargeButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteClientBarLargeButtonItem
        '
        Me.DeleteClientBarLargeButtonItem.Caption = "Borrar"
        Me.DeleteClientBarLargeButtonItem.Enabled = False
        Me.DeleteClientBarLargeButtonItem.Id = 38
        Me.DeleteClientBarLargeButtonItem.LargeImageIndex = 2
        Me.DeleteClientBarLargeButtonItem.Name = "DeleteClientBarLargeButtonItem"
        ToolTipTitleItem22.Text = "Borrar"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Mediante esta opcion es posible desactivar una empresa existente."
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "Fabrikam"
        SuperToolTip5.Items.Add(ToolTipTitleItem22)
        SuperToolTip5.Items.Add(ToolTipItem17)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem23)
        Me.DeleteClientBarLargeButtonItem.SuperTip = SuperToolTip5
        '
        'RegisterCallBarLargeButtonItem
        '
        Me.RegisterCallBarLargeButtonItem.Caption = "Registrar"
        Me.RegisterCallBarLargeButtonItem.Id = 22
        Me.RegisterCallBarLargeButtonItem.LargeImageIndex = 3
        Me.RegisterCallBarLargeButtonItem.Name = "RegisterCallBarLargeButtonItem"
        ToolTipTitleItem24.Text = "Registrar"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Registra una nueva llamada realizada al cliente seleccionado."
        ToolTipTitleItem25.LeftIndent = 6
        ToolTipTitleItem25.Text = "Fabrikam"
        SuperToolTip6.Items.Add(ToolTipTitleItem24)
        SuperToolTip6.Items.Add(ToolTipItem18)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem25)
        Me.RegisterCallBarLargeButtonItem.SuperTip = SuperToolTip6
        '
        'AddFollowUpBarLargeButtonItem
        '
        Me.AddFollowUpBarLargeButtonItem.Caption = "Calendarizar"
        Me.AddFollowUpBarLargeButtonItem.Id = 23
        Me.AddFollowUpBarLargeButtonItem.LargeImageIndex = 4
        Me.AddFollowUpBarLargeButtonItem.Name = "AddFollowUpBarLargeButtonItem"
        ToolTipTitleItem26.Text = "Calendarizar"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Mediante esta opcion podra calendarizar algun seguimiento a la empresa seleccion" & _
    "ada." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem47.LeftIndent = 6
        ToolTipTitleItem47.Text = "Fabrikam"
        SuperToolTip12.Items.Add(ToolTipTitleItem26)
        SuperToolTip12.Items.Add(ToolTipItem19)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip12.Items.Add(ToolTipTitleItem47)
        Me.AddFollowUpBarLargeButtonItem.SuperTip = SuperToolTip12
        '
        'FollowUpHistoryBarLargeButtonItem
        '
        Me.FollowUpHistoryBarLargeButtonItem.Caption = "Historial"
        Me.FollowUpHistoryBarLargeButtonItem.Id = 33
        Me.FollowUpHistoryBarLargeButtonItem.LargeImageIndex = 5
        Me.FollowUpHistoryBarLargeButtonItem.Name = "FollowUpHistoryBarLargeButtonItem"
        ToolTipTitleItem48.Text = "Historial"
        ToolTipItem28.LeftIndent = 6
        ToolTipItem28.Text = "Mediante esta opcion podra ver un reporte de los seguimientos realizados a la em" & _
    "presa seleccionada"
        ToolTipTitleItem49.LeftIndent = 6
        ToolTipTitleItem49.Text = "Fabrikam"
        SuperToolTip13.Items.Add(ToolTipTitleItem48)
        SuperToolTip13.Items.Add(ToolTipItem28)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip13.Items.Add(ToolTipTitleItem49)
        Me.FollowUpHistoryBarLargeButtonItem.SuperTip = SuperToolTip13
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Preeliminar"
        Me.PrintPreviewBarLargeButtonItem.Id = 40
        Me.PrintPreviewBarLargeButtonItem.LargeImageIndex = 8
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        ToolTipTitleItem50.Text = "Preeliminar"
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Mediante esta opcion es posible ver una vista preeliminar de los datos obtenidos " & _
    "en la busqueda de empresas realizada."
        ToolTipTitleItem51.LeftIndent = 6
        ToolTipTitleItem51.Text = "Fabrikam"
        SuperToolTip14.Items.Add(ToolTipTitleItem50)
        SuperToolTip14.Items.Add(ToolTipItem29)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip14.Items.Add(ToolTipTitleItem51)
        Me.PrintPreviewBarLargeButtonItem.SuperTip = SuperToolTip14
        '
        'ExcelExportBarLargeButtonItem
        '
        Me.ExcelExportBarLargeButtonItem.Caption = "Exportar"
        Me.ExcelExportBarLargeButtonItem.Id = 36
        Me.ExcelExportBarLargeButtonItem.LargeImageIndex = 6
        Me.ExcelExportBarLargeButtonItem.Name = "ExcelExportBarLargeButtonItem"
        ToolTipTitleItem52.Text = "Exportar a excel"
        ToolTipItem30.LeftIndent = 6
        ToolTipItem30.Text = "Mediante esta opcion es posible exportar a excel los datos obtenidos en la busque" & _
    "da."
        ToolTipTitleItem53.LeftIndent = 6
        ToolTipTitleItem53.Text = "Fabrikam"
        SuperToolTip15.Items.Add(ToolTipTitleItem52)
        SuperToolTip15.Items.Add(ToolTipItem30)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip15.Items.Add(ToolTipTitleItem53)
        Me.ExcelExportBarLargeButtonItem.SuperTip = SuperToolTip15
        '
        'ClientTreeBarLargeButtonItem
        '
        Me.ClientTreeBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Left
        Me.ClientTreeBarLargeButtonItem.Caption = "Ver Arbol"
        Me.ClientTreeBarLargeButtonItem.Id = 42
        Me.ClientTreeBarLargeButtonItem.LargeImageIndex = 9
        Me.ClientTreeBarLargeButtonItem.Name = "ClientTreeBarLargeButtonItem"
        ToolTipTitleItem54.Text = "Ver arbol"
        ToolTipItem31.LeftIndent = 6
        ToolTipItem31.Text = "Ver el arbol gerárquico de empresas."
        ToolTipTitleItem55.LeftIndent = 6
        ToolTipTitleItem55.Text = "Fabrikam"
        SuperToolTip16.Items.Add(ToolTipTitleItem54)
        SuperToolTip16.Items.Add(ToolTipItem31)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip16.Items.Add(ToolTipTitleItem55)
        Me.ClientTreeBarLargeButtonItem.SuperTip = SuperToolTip16
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 39
        Me.ExitBarLargeButtonItem.LargeImageIndex = 7
        Me.ExitBarLargeButtonItem.Name = "ExitBarLargeButtonItem"
        '
        'TopMenuBar
        '
        Me.TopMenuBar.BarName = "Main menu"
        Me.TopMenuBar.DockCol = 0
        Me.TopMenuBar.DockRow = 0
        Me.TopMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopMenuBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormTitleBarStaticItem)})
        Me.TopMenuBar.OptionsBar.AllowQuickCustomization = False
        Me.TopMenuBar.OptionsBar.DrawDragBorder = False
        Me.TopMenuBar.OptionsBar.MultiLine = True
        Me.TopMenuBar.OptionsBar.UseWholeRow = True
        Me.TopMenuBar.Text = "Main menu"
        '
        'FormTitleBarStaticItem
        '
        Me.FormTitleBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.FormTitleBarStaticItem.Caption = "SEGUIMIENTO A EMPRESAS"
        Me.FormTitleBarStaticItem.Id = 34
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.FormTitleBarStaticItem.Name = "FormTitleBarStaticItem"
        Me.FormTitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 87)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 544)
        Me.barDockControlBottom.Size = New System.Drawing.Size(774, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 87)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 457)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 87)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 457)
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "win_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "user_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "inf_32.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "zoom_16.png")
        '
        'FormNameBarStaticItem
        '
        Me.FormNameBarStaticItem.Caption = "FormName"
        Me.FormNameBarStaticItem.Description = "Nombre de la forma"
        Me.FormNameBarStaticItem.Id = 0
        Me.FormNameBarStaticItem.ImageIndex = 0
        Me.FormNameBarStaticItem.ImageIndexDisabled = 0
        Me.FormNameBarStaticItem.Name = "FormNameBarStaticItem"
        Me.FormNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.FormNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "Version"
        Me.VersionBarStaticItem.Description = "Numero de version del programa"
        Me.VersionBarStaticItem.Id = 1
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        Me.VersionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'UserNameBarStaticItem
        '
        Me.UserNameBarStaticItem.Caption = "UserName"
        Me.UserNameBarStaticItem.Description = "Nombre del usuario"
        Me.UserNameBarStaticItem.Id = 2
        Me.UserNameBarStaticItem.ImageIndex = 1
        Me.UserNameBarStaticItem.ItemAppearance.Normal.Options.UseImage = True
        Me.UserNameBarStaticItem.Name = "UserNameBarStaticItem"
        Me.UserNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.UserNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ProgramMessageBarStaticItem.Caption = "ProgramMessage"
        Me.ProgramMessageBarStaticItem.Description = "Mensajes del programa."
        Me.ProgramMessageBarStaticItem.Id = 3
        Me.ProgramMessageBarStaticItem.ImageIndex = 2
        Me.ProgramMessageBarStaticItem.ItemAppearance.Normal.Options.UseImage = True
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        Me.ProgramMessageBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ProgramMessageBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        Me.ProgramMessageBarStaticItem.Width = 32
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Caption = "ProgramProgress"
        Me.ProgressBarEditItem.Description = "Progreso del programa"
        Me.ProgressBarEditItem.Edit = Me.ProgressRepositoryItemProgressBar
        Me.ProgressBarEditItem.Id = 5
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ProgressBarEditItem.Width = 100
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = "Prueba"
        Me.BarLargeButtonItem1.Id = 9
        Me.BarLargeButtonItem1.LargeImageIndex = 0
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
        '
        'InstruccionBarStaticItem
        '
        Me.InstruccionBarStaticItem.Caption = "Haga click sobre la empresa que desea mover y arrastre la empresa sin soltarla, s" & _
    "uelte el registro sobre la empresa a la cual desea asignar la filial."
        Me.InstruccionBarStaticItem.Id = 24
        Me.InstruccionBarStaticItem.Name = "InstruccionBarStaticItem"
        Me.InstruccionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'NombreComercialBarEditItem
        '
        Me.NombreComercialBarEditItem.Caption = "Nombre Comercial:"
        Me.NombreComercialBarEditItem.Edit = Me.RepositoryItemTextEdit1
        Me.NombreComercialBarEditItem.Id = 26
        Me.NombreComercialBarEditItem.Name = "NombreComercialBarEditItem"
        Me.NombreComercialBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.NombreComercialBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 27
        Me.SearchBarButtonItem.ImageIndex = 3
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        Me.SearchBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem56.Text = "Buscar una empresa"
        ToolTipItem32.LeftIndent = 6
        ToolTipItem32.Text = "Llena alguno de los parámetros para establecer un filtro de busqueda de empresas." & _
    ""
        ToolTipTitleItem57.LeftIndent = 6
        ToolTipTitleItem57.Text = "Fabrikam"
        SuperToolTip8.Items.Add(ToolTipTitleItem56)
        SuperToolTip8.Items.Add(ToolTipItem32)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip8.Items.Add(ToolTipTitleItem57)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip8
        '
        'ClaveBarEditItem
        '
        Me.ClaveBarEditItem.Caption = "Clave:"
        Me.ClaveBarEditItem.Edit = Me.RepositoryItemTextEdit2
        Me.ClaveBarEditItem.Id = 28
        Me.ClaveBarEditItem.Name = "ClaveBarEditItem"
        Me.ClaveBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ClaveBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ClaveBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'EjecutivoBarEditItem
        '
        Me.EjecutivoBarEditItem.Caption = "Ejecutivo:"
        Me.EjecutivoBarEditItem.Edit = Me.RepositoryItemTextEdit3
        Me.EjecutivoBarEditItem.Id = 29
        Me.EjecutivoBarEditItem.Name = "EjecutivoBarEditItem"
        Me.EjecutivoBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.EjecutivoBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.EjecutivoBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'RFCBarEditItem
        '
        Me.RFCBarEditItem.Caption = "RFC:"
        Me.RFCBarEditItem.Edit = Me.RepositoryItemTextEdit4
        Me.RFCBarEditItem.Id = 30
        Me.RFCBarEditItem.Name = "RFCBarEditItem"
        Me.RFCBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem59.Text = "Busqueda x RFC"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Escribe el rfc o parte del rfc a buscar en el arbol de empresas."
        ToolTipTitleItem60.LeftIndent = 6
        ToolTipTitleItem60.Text = "Fabrikam"
        SuperToolTip17.Items.Add(ToolTipTitleItem59)
        SuperToolTip17.Items.Add(ToolTipItem33)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem22)
        SuperToolTip17.Items.Add(ToolTipTitleItem60)
        Me.RFCBarEditItem.SuperTip = SuperToolTip17
        Me.RFCBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.RFCBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'GiroBarEditItem
        '
        Me.GiroBarEditItem.Caption = "Giro:"
        Me.GiroBarEditItem.Edit = Me.RepositoryItemTextEdit5
        Me.GiroBarEditItem.Id = 31
        Me.GiroBarEditItem.Name = "GiroBarEditItem"
        Me.GiroBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.GiroBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.GiroBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        '
        'EstadoBarEditItem
        '
        Me.EstadoBarEditItem.Caption = "Estado:"
        Me.EstadoBarEditItem.Edit = Me.RepositoryItemTextEdit6
        Me.EstadoBarEditItem.Id = 32
        Me.EstadoBarEditItem.Name = "EstadoBarEditItem"
        Me.EstadoBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem61.Text = "Busqueda x Estado"
        ToolTipItem34.LeftIndent = 6
        ToolTipItem34.Text = "Escribe el nombre del estado a buscar en el arbol de empresas."
        ToolTipTitleItem62.LeftIndent = 6
        ToolTipTitleItem62.Text = "Fabrikam"
        SuperToolTip18.Items.Add(ToolTipTitleItem61)
        SuperToolTip18.Items.Add(ToolTipItem34)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem23)
        SuperToolTip18.Items.Add(ToolTipTitleItem62)
        Me.EstadoBarEditItem.SuperTip = SuperToolTip18
        Me.EstadoBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.EstadoBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit6
        '
        Me.RepositoryItemTextEdit6.AutoHeight = False
        Me.RepositoryItemTextEdit6.Name = "RepositoryItemTextEdit6"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Ver Arbol"
        Me.BarButtonItem1.Id = 41
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "AddCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "EditCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "DeleteCompany.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Call.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "date_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "CallHistoryC.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_icon.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Data 1 Sitemap.png")
        '
        'SelectAllRepositoryItemCheckEdit
        '
        Me.SelectAllRepositoryItemCheckEdit.AutoHeight = False
        Me.SelectAllRepositoryItemCheckEdit.DisplayValueUnchecked = "Seleccionar todos"
        Me.SelectAllRepositoryItemCheckEdit.Name = "SelectAllRepositoryItemCheckEdit"
        '
        'CompanySearchXtraUserControl1
        '
        Me.CompanySearchXtraUserControl1.MinetraStatusBar = Nothing
        Me.CompanySearchXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CompanySearchXtraUserControl1.dtCoreBusiness = Nothing
        Me.CompanySearchXtraUserControl1.dtCountry = Nothing
        Me.CompanySearchXtraUserControl1.dtExecutives = Nothing
        Me.CompanySearchXtraUserControl1.dtMarketSegment = Nothing
        Me.CompanySearchXtraUserControl1.dtState = Nothing
        Me.CompanySearchXtraUserControl1.dtStatus = Nothing
        Me.CompanySearchXtraUserControl1.Location = New System.Drawing.Point(0, 87)
        Me.CompanySearchXtraUserControl1.Name = "CompanySearchXtraUserControl1"
        Me.CompanySearchXtraUserControl1.Size = New System.Drawing.Size(774, 430)
        Me.CompanySearchXtraUserControl1.TabIndex = 5
        '
        'xCRC100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.CompanySearchXtraUserControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRC100010"
        Me.Text = "CRM Sales Force"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.CompanySearchXtraUserControl1, 0)
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Public WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Public WithEvents TopToolsBar As DevExpress.XtraBars.Bar
    Friend WithEvents NewClientBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents EditClientBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents RegisterCallBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents AddFollowUpBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents FollowUpHistoryBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExcelExportBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents TopMenuBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents InstruccionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents NombreComercialBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents ClaveBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EjecutivoBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RFCBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GiroBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EstadoBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents SelectAllRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents DeleteClientBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClientTreeBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents CompanySearchXtraUserControl1 As LORVAVEX.MINETRA.WinForms.CompanySearchXtraUserControl

End Class
