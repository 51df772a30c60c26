Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC860020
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC860020))
        Dim SuperToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem31 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem32 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip33 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem33 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip34 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem34 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip35 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem35 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem35 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip36 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem36 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem36 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem37 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem38 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip39 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem39 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip40 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem40 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem50 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ClientManagerRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ViewRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.FilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegisterCallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.CTRL_Integrator1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorTable()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewBarEditItem, Me.FilterBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 23
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ClientManagerRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ViewRepositoryItemLookUpEdit})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Far
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(1010, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CTRL_Integrator1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(1010, 416)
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
        Me.LargeImageCollection.Images.SetKeyName(10, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Filter.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Excel-icon.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "desacumula.jpg")
        '
        'ClientManagerRibbonPage
        '
        Me.ClientManagerRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.ABCRibbonPageGroup, Me.FollowUpRibbonPageGroup, Me.RibbonPageGroup1})
        Me.ClientManagerRibbonPage.Name = "ClientManagerRibbonPage"
        Me.ClientManagerRibbonPage.Text = "Integrador"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ViewBarEditItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.FilterBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'ViewBarEditItem
        '
        Me.ViewBarEditItem.Caption = "Ver:"
        Me.ViewBarEditItem.Description = "Indica los regístros con los cuales desea trabajar"
        Me.ViewBarEditItem.Edit = Me.ViewRepositoryItemLookUpEdit
        Me.ViewBarEditItem.EditWidth = 120
        Me.ViewBarEditItem.Id = 8
        Me.ViewBarEditItem.Name = "ViewBarEditItem"
        SuperToolTip31.Items.Add(ToolTipTitleItem31)
        SuperToolTip31.Items.Add(ToolTipItem31)
        SuperToolTip31.Items.Add(ToolTipSeparatorItem31)
        SuperToolTip31.Items.Add(ToolTipTitleItem32)
        Me.ViewBarEditItem.SuperTip = SuperToolTip31
        ToolTipTitleItem31.Text = "Ver"
        ToolTipItem31.Text = "Indica los regístros con los cuales desea trabajar."
        ToolTipTitleItem32.Text = "RalleNia"
        '
        'ViewRepositoryItemLookUpEdit
        '
        Me.ViewRepositoryItemLookUpEdit.AutoHeight = False
        Me.ViewRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ViewRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SubsetName", "Nombre", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.ViewRepositoryItemLookUpEdit.Name = "ViewRepositoryItemLookUpEdit"
        Me.ViewRepositoryItemLookUpEdit.NullText = "[Seleccione una vista]"
        '
        'FilterBarButtonItem
        '
        Me.FilterBarButtonItem.Caption = "Filtrar"
        Me.FilterBarButtonItem.Description = "Permitir filtrar la vista actual"
        Me.FilterBarButtonItem.Id = 9
        Me.FilterBarButtonItem.ImageOptions.Image = CType(resources.GetObject("FilterBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.FilterBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("FilterBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.FilterBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.FilterBarButtonItem.Name = "FilterBarButtonItem"
        SuperToolTip32.Items.Add(ToolTipTitleItem33)
        SuperToolTip32.Items.Add(ToolTipItem32)
        SuperToolTip32.Items.Add(ToolTipSeparatorItem32)
        SuperToolTip32.Items.Add(ToolTipTitleItem34)
        Me.FilterBarButtonItem.SuperTip = SuperToolTip32
        ToolTipTitleItem33.Text = "Filtrar"
        ToolTipItem32.LeftIndent = 6
        ToolTipItem32.Text = "Permitir filtrar la vista actual."
        ToolTipTitleItem34.LeftIndent = 6
        ToolTipTitleItem34.Text = "RalleNia"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Description = "Agregue una nueva empresa."
        Me.AddBarButtonItem.Enabled = False
        Me.AddBarButtonItem.Id = 12
        Me.AddBarButtonItem.ImageOptions.Image = CType(resources.GetObject("AddBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.AddBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("AddBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        SuperToolTip33.Items.Add(ToolTipTitleItem35)
        SuperToolTip33.Items.Add(ToolTipItem33)
        SuperToolTip33.Items.Add(ToolTipSeparatorItem33)
        SuperToolTip33.Items.Add(ToolTipTitleItem36)
        Me.AddBarButtonItem.SuperTip = SuperToolTip33
        ToolTipTitleItem35.Text = "Agregar"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Abre una pantalla de captura para agregar un nuevo registro."
        ToolTipTitleItem36.LeftIndent = 6
        ToolTipTitleItem36.Text = "RalleNia"
        Me.AddBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Description = "Editar la empresa actualmente seleccionada."
        Me.EditBarButtonItem.Enabled = False
        Me.EditBarButtonItem.Id = 13
        Me.EditBarButtonItem.ImageOptions.Image = CType(resources.GetObject("EditBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.EditBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("EditBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        SuperToolTip34.Items.Add(ToolTipTitleItem37)
        SuperToolTip34.Items.Add(ToolTipItem34)
        SuperToolTip34.Items.Add(ToolTipSeparatorItem34)
        SuperToolTip34.Items.Add(ToolTipTitleItem38)
        Me.EditBarButtonItem.SuperTip = SuperToolTip34
        ToolTipTitleItem37.Text = "Editar"
        ToolTipItem34.LeftIndent = 6
        ToolTipItem34.Text = "Abre la pantalla de captura para editar el registro seleccionado."
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "RalleNia"
        Me.EditBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Description = "Borra la empresa actualmente seleccionada."
        Me.DeleteBarButtonItem.Enabled = False
        Me.DeleteBarButtonItem.Id = 14
        Me.DeleteBarButtonItem.ImageOptions.Image = CType(resources.GetObject("DeleteBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.DeleteBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("DeleteBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        SuperToolTip35.Items.Add(ToolTipTitleItem39)
        SuperToolTip35.Items.Add(ToolTipItem35)
        SuperToolTip35.Items.Add(ToolTipSeparatorItem35)
        SuperToolTip35.Items.Add(ToolTipTitleItem40)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip35
        ToolTipTitleItem39.Text = "Borrar"
        ToolTipItem35.LeftIndent = 6
        ToolTipItem35.Text = "Borra el registro seleccionado."
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "RalleNia"
        Me.DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FollowUpRibbonPageGroup
        '
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.RegisterCallBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpHistoryBarButtonItem)
        Me.FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        Me.FollowUpRibbonPageGroup.Text = "Seguimientos"
        Me.FollowUpRibbonPageGroup.Visible = False
        '
        'RegisterCallBarButtonItem
        '
        Me.RegisterCallBarButtonItem.Caption = "Registrar Llamada"
        Me.RegisterCallBarButtonItem.Description = "Registra una llamada realizada a la empresa seleccionada."
        Me.RegisterCallBarButtonItem.Id = 15
        Me.RegisterCallBarButtonItem.ImageOptions.Image = CType(resources.GetObject("RegisterCallBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.RegisterCallBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("RegisterCallBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.RegisterCallBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.RegisterCallBarButtonItem.Name = "RegisterCallBarButtonItem"
        SuperToolTip36.Items.Add(ToolTipTitleItem41)
        SuperToolTip36.Items.Add(ToolTipItem36)
        SuperToolTip36.Items.Add(ToolTipSeparatorItem36)
        SuperToolTip36.Items.Add(ToolTipTitleItem42)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip36
        ToolTipTitleItem41.Text = "Registrar Llamada"
        ToolTipItem36.LeftIndent = 6
        ToolTipItem36.Text = "Registra una llamada para el registro seleccionado."
        ToolTipTitleItem42.LeftIndent = 6
        ToolTipTitleItem42.Text = "RalleNia"
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        Me.FollowUpBarButtonItem.Id = 16
        Me.FollowUpBarButtonItem.ImageOptions.Image = CType(resources.GetObject("FollowUpBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.FollowUpBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("FollowUpBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.FollowUpBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        SuperToolTip37.Items.Add(ToolTipTitleItem43)
        SuperToolTip37.Items.Add(ToolTipItem37)
        SuperToolTip37.Items.Add(ToolTipSeparatorItem37)
        SuperToolTip37.Items.Add(ToolTipTitleItem44)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip37
        ToolTipTitleItem43.Text = "Calendarizar Seguimiento"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Calendariza una actividad de seguimiento para el registro seleccionado."
        ToolTipTitleItem44.LeftIndent = 6
        ToolTipTitleItem44.Text = "RalleNia"
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" &
    "a seleccioanda."
        Me.FollowUpHistoryBarButtonItem.Id = 17
        Me.FollowUpHistoryBarButtonItem.ImageOptions.Image = CType(resources.GetObject("FollowUpHistoryBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.FollowUpHistoryBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("FollowUpHistoryBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.FollowUpHistoryBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        SuperToolTip38.Items.Add(ToolTipTitleItem45)
        SuperToolTip38.Items.Add(ToolTipItem38)
        SuperToolTip38.Items.Add(ToolTipSeparatorItem38)
        SuperToolTip38.Items.Add(ToolTipTitleItem46)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip38
        ToolTipTitleItem45.Text = "Historial de Seguimientos"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Muestra una pantalla con el historial de seguimientos del registro seleccionado."
        ToolTipTitleItem46.LeftIndent = 6
        ToolTipTitleItem46.Text = "RalleNia"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Description = "Abre una vista previa a una impresion con la vista actual."
        Me.PrintPreviewBarButtonItem.Id = 10
        Me.PrintPreviewBarButtonItem.Enabled = False
        Me.PrintPreviewBarButtonItem.ImageOptions.Image = CType(resources.GetObject("PrintPreviewBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("PrintPreviewBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 13
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        SuperToolTip39.Items.Add(ToolTipTitleItem47)
        SuperToolTip39.Items.Add(ToolTipItem39)
        SuperToolTip39.Items.Add(ToolTipSeparatorItem39)
        SuperToolTip39.Items.Add(ToolTipTitleItem48)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip39
        ToolTipTitleItem47.Text = "Vista Previa"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Abre una vista previa a una impresión con la vista actual."
        ToolTipTitleItem48.LeftIndent = 6
        ToolTipTitleItem48.Text = "RalleNia"
        Me.PrintPreviewBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Description = "Exporta la vista actual a una hoja de excel."
        Me.ExportExcelBarButtonItem.Enabled = False
        Me.ExportExcelBarButtonItem.Id = 11
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        SuperToolTip40.Items.Add(ToolTipTitleItem49)
        SuperToolTip40.Items.Add(ToolTipItem40)
        SuperToolTip40.Items.Add(ToolTipSeparatorItem40)
        SuperToolTip40.Items.Add(ToolTipTitleItem50)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip40
        ToolTipTitleItem49.Text = "Exportar a Excel"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem50.LeftIndent = 6
        ToolTipTitleItem50.Text = "RalleNia"
        Me.ExportExcelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 19
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'FilterBar
        '
        Me.FilterBar.BarName = "Barra de filtros"
        Me.FilterBar.DockCol = 0
        Me.FilterBar.DockRow = 0
        Me.FilterBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FilterBar.OptionsBar.AllowQuickCustomization = False
        Me.FilterBar.OptionsBar.MultiLine = True
        Me.FilterBar.OptionsBar.UseWholeRow = True
        Me.FilterBar.Text = "Custom 5"
        '
        'CTRL_Integrator1
        '
        Me.CTRL_Integrator1.ConfigurationKey = Nothing
        Me.CTRL_Integrator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CTRL_Integrator1.Filterbar = Me.FilterBar
        Me.CTRL_Integrator1.FollowUpRibbonPageGroup = Me.FollowUpRibbonPageGroup
        Me.CTRL_Integrator1.idConfigIntegrador = CType(0, Long)
        Me.CTRL_Integrator1.Location = New System.Drawing.Point(0, 0)
        Me.CTRL_Integrator1.Name = "CTRL_Integrator1"
        Me.CTRL_Integrator1.OptionKey = Nothing
        Me.CTRL_Integrator1.Permissions = Nothing
        Me.CTRL_Integrator1.ProgramMessageBarStaticItem = Nothing
        Me.CTRL_Integrator1.Size = New System.Drawing.Size(1010, 416)
        Me.CTRL_Integrator1.SubsetBarEditItem = Me.ViewBarEditItem
        Me.CTRL_Integrator1.TabIndex = 0
        Me.CTRL_Integrator1.ViewRepositoryItemLookUpEdit = Me.ViewRepositoryItemLookUpEdit
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://tools.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'xEBC860020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1010, 581)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC860020.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBC860020"
        Me.Text = "INTEGRADOR"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ViewBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ViewRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ClientManagerRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RegisterCallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpHistoryBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents CTRL_Integrator1 As Controls.CTRL_IntegratorTable
    Friend WithEvents Service11 As CoreFoundation.MinetraToolService.Service1
End Class
End Namespace
