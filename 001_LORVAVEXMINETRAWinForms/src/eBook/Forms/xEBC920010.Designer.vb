Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC920010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC920010))
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ClientManagerRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ViewRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.TodosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GreenBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.YellowBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RedBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.FilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegisterCallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AgendaAvaCalendarizarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AgendaAvaVerBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AgendaAvaHistorialBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherOptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ClientTreeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NotesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.ClientGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ClientGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewBarEditItem, Me.FilterBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem, Me.ClientTreeBarButtonItem, Me.BarButtonItem1, Me.TodosBarButtonItem, Me.GreenBarButtonItem, Me.YellowBarButtonItem, Me.RedBarButtonItem, Me.NotesBarButtonItem, Me.AgendaAvaCalendarizarBarButtonItem, Me.AgendaAvaVerBarButtonItem, Me.AgendaAvaHistorialBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 29
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ClientManagerRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ViewRepositoryItemLookUpEdit})
        Me.RibbonControl.Size = New System.Drawing.Size(1041, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ClientGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(1041, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "verde.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(5, "amarillo.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(6, "rojo3.bmp")
        Me.GeneralSmallImageCollection.Images.SetKeyName(7, "rojo6.bmp")
        '
        'RepositoryItemProgressBar1
        '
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
        Me.LargeImageCollection.Images.SetKeyName(12, "Table Row View.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Chat 2.png")
        '
        'ClientManagerRibbonPage
        '
        Me.ClientManagerRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup, Me.PrincipalRibbonPageGroup, Me.FollowUpRibbonPageGroup, Me.OtherOptionsRibbonPageGroup, Me.ProcessesRibbonPageGroup})
        Me.ClientManagerRibbonPage.Name = "ClientManagerRibbonPage"
        Me.ClientManagerRibbonPage.Text = "Módulo de Semaforeo"
        '
        'RibbonPageGroup
        '
        Me.RibbonPageGroup.ItemLinks.Add(Me.ViewBarEditItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.TodosBarButtonItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.GreenBarButtonItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.YellowBarButtonItem)
        Me.RibbonPageGroup.ItemLinks.Add(Me.RedBarButtonItem)
        Me.RibbonPageGroup.Name = "RibbonPageGroup"
        Me.RibbonPageGroup.Text = "Semáforo"
        '
        'ViewBarEditItem
        '
        Me.ViewBarEditItem.Caption = "Ver:"
        Me.ViewBarEditItem.Description = "Indica los registros con los cuales desea trabajar"
        Me.ViewBarEditItem.Edit = Me.ViewRepositoryItemLookUpEdit
        Me.ViewBarEditItem.EditWidth = 120
        Me.ViewBarEditItem.Id = 8
        Me.ViewBarEditItem.Name = "ViewBarEditItem"
        ToolTipTitleItem11.Text = "Ver"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Indica los registros con los cuales desea trabajar"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem11)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ViewBarEditItem.SuperTip = SuperToolTip6
        Me.ViewBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ViewRepositoryItemLookUpEdit
        '
        Me.ViewRepositoryItemLookUpEdit.AutoHeight = False
        Me.ViewRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ViewRepositoryItemLookUpEdit.Name = "ViewRepositoryItemLookUpEdit"
        Me.ViewRepositoryItemLookUpEdit.NullText = "[Seleccione una vista]"
        '
        'TodosBarButtonItem
        '
        Me.TodosBarButtonItem.Caption = "Todos los Registros"
        Me.TodosBarButtonItem.Id = 21
        Me.TodosBarButtonItem.ImageOptions.LargeImageIndex = 12
        Me.TodosBarButtonItem.Name = "TodosBarButtonItem"
        '
        'GreenBarButtonItem
        '
        Me.GreenBarButtonItem.Caption = "GreenBarButtonItem"
        Me.GreenBarButtonItem.Id = 22
        Me.GreenBarButtonItem.ImageOptions.ImageIndex = 4
        Me.GreenBarButtonItem.Name = "GreenBarButtonItem"
        '
        'YellowBarButtonItem
        '
        Me.YellowBarButtonItem.Caption = "YellowBarButtonItem"
        Me.YellowBarButtonItem.Id = 23
        Me.YellowBarButtonItem.ImageOptions.ImageIndex = 5
        Me.YellowBarButtonItem.Name = "YellowBarButtonItem"
        '
        'RedBarButtonItem
        '
        Me.RedBarButtonItem.Caption = "RedBarButtonItem"
        Me.RedBarButtonItem.Id = 24
        Me.RedBarButtonItem.ImageOptions.ImageIndex = 6
        Me.RedBarButtonItem.Name = "RedBarButtonItem"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.FilterBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Datos"
        '
        'FilterBarButtonItem
        '
        Me.FilterBarButtonItem.Caption = "Filtrar"
        Me.FilterBarButtonItem.Description = "Permitir filtrar la vista actual"
        Me.FilterBarButtonItem.Id = 9
        Me.FilterBarButtonItem.ImageOptions.LargeImageIndex = 11
        Me.FilterBarButtonItem.Name = "FilterBarButtonItem"
        ToolTipTitleItem13.Text = "Filtrar"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Permitir filtrar la vista actual."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem12)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.FilterBarButtonItem.SuperTip = SuperToolTip7
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Description = "Abre una vista previa a una impresion con la vista actual."
        Me.PrintPreviewBarButtonItem.Id = 10
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem15.Text = "Vista Previa"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Abre una vista previa a una impresion con la vista actual."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem13)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip8
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Description = "Exporta la vista actual a una hoja de excel."
        Me.ExportExcelBarButtonItem.Id = 11
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem17.Text = "Exportar a Excel"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem14)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip9
        '
        'FollowUpRibbonPageGroup
        '
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.RegisterCallBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpHistoryBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.AgendaAvaCalendarizarBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.AgendaAvaVerBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.AgendaAvaHistorialBarButtonItem)
        Me.FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        Me.FollowUpRibbonPageGroup.Text = "Seguimientos"
        Me.FollowUpRibbonPageGroup.Visible = False
        '
        'RegisterCallBarButtonItem
        '
        Me.RegisterCallBarButtonItem.Caption = "Registrar Llamada"
        Me.RegisterCallBarButtonItem.Description = "Registra una llamada realizada a la empresa seleccionada."
        Me.RegisterCallBarButtonItem.Id = 15
        Me.RegisterCallBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.RegisterCallBarButtonItem.Name = "RegisterCallBarButtonItem"
        ToolTipTitleItem19.Text = "Registrar Llamada"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Registra una llamada realizada a la empresa seleccionada."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem15)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip10
        Me.RegisterCallBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        Me.FollowUpBarButtonItem.Id = 16
        Me.FollowUpBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        ToolTipTitleItem21.Text = "Calendarizar Seguimiento"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "RalleNia"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem16)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip11
        Me.FollowUpBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" & _
    "a seleccioanda."
        Me.FollowUpHistoryBarButtonItem.Id = 17
        Me.FollowUpHistoryBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        ToolTipTitleItem23.Text = "Historial de Seguimientos"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" & _
    "a seleccioanda."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "RalleNia"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem17)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip12
        Me.FollowUpHistoryBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AgendaAvaCalendarizarBarButtonItem
        '
        Me.AgendaAvaCalendarizarBarButtonItem.Caption = "Calendarizar Agenda Avanzada"
        Me.AgendaAvaCalendarizarBarButtonItem.Id = 26
        Me.AgendaAvaCalendarizarBarButtonItem.ImageOptions.LargeImageIndex = 3
        Me.AgendaAvaCalendarizarBarButtonItem.Name = "AgendaAvaCalendarizarBarButtonItem"
        Me.AgendaAvaCalendarizarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AgendaAvaVerBarButtonItem
        '
        Me.AgendaAvaVerBarButtonItem.Caption = "Ver Agenda Avanzada"
        Me.AgendaAvaVerBarButtonItem.Id = 27
        Me.AgendaAvaVerBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.AgendaAvaVerBarButtonItem.Name = "AgendaAvaVerBarButtonItem"
        Me.AgendaAvaVerBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AgendaAvaHistorialBarButtonItem
        '
        Me.AgendaAvaHistorialBarButtonItem.Caption = "Historial Seguimientos Avanzada"
        Me.AgendaAvaHistorialBarButtonItem.Id = 28
        Me.AgendaAvaHistorialBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.AgendaAvaHistorialBarButtonItem.Name = "AgendaAvaHistorialBarButtonItem"
        Me.AgendaAvaHistorialBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'OtherOptionsRibbonPageGroup
        '
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ClientTreeBarButtonItem)
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.NotesBarButtonItem)
        Me.OtherOptionsRibbonPageGroup.Name = "OtherOptionsRibbonPageGroup"
        Me.OtherOptionsRibbonPageGroup.Text = "Otras Herramientas"
        '
        'ClientTreeBarButtonItem
        '
        Me.ClientTreeBarButtonItem.Caption = "Ver Arbol"
        Me.ClientTreeBarButtonItem.Description = "Ver el arbol de relación entre las empresas."
        Me.ClientTreeBarButtonItem.Id = 18
        Me.ClientTreeBarButtonItem.ImageOptions.LargeImageIndex = 9
        Me.ClientTreeBarButtonItem.Name = "ClientTreeBarButtonItem"
        ToolTipTitleItem25.Text = "Ver Árbol"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Ver el árbol de relación de las empresas."
        ToolTipTitleItem26.LeftIndent = 6
        ToolTipTitleItem26.Text = "RalleNia"
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        SuperToolTip13.Items.Add(ToolTipItem18)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem26)
        Me.ClientTreeBarButtonItem.SuperTip = SuperToolTip13
        Me.ClientTreeBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'NotesBarButtonItem
        '
        Me.NotesBarButtonItem.Caption = "Notas del Cliente"
        Me.NotesBarButtonItem.Id = 25
        Me.NotesBarButtonItem.ImageOptions.LargeImageIndex = 13
        Me.NotesBarButtonItem.Name = "NotesBarButtonItem"
        '
        'ProcessesRibbonPageGroup
        '
        Me.ProcessesRibbonPageGroup.Name = "ProcessesRibbonPageGroup"
        Me.ProcessesRibbonPageGroup.Text = "Procesos"
        '
        'GeneralDefaultLookAndFeel
        '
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
        'ClientGridView
        '
        Me.ClientGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.ClientGridView.GridControl = Me.ClientGridControl
        Me.ClientGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.ClientGridView.Name = "ClientGridView"
        Me.ClientGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.Editable = False
        Me.ClientGridView.OptionsPrint.AutoWidth = False
        Me.ClientGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ClientGridView.OptionsView.BestFitMaxRowCount = 100
        Me.ClientGridView.OptionsView.ColumnAutoWidth = False
        Me.ClientGridView.OptionsView.ShowFooter = True
        Me.ClientGridView.OptionsView.ShowViewCaption = True
        Me.ClientGridView.ViewCaption = "MiainView-Vista Principal "
        '
        'ClientGridControl
        '
        Me.ClientGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ClientGridControl.MainView = Me.ClientGridView
        Me.ClientGridControl.Name = "ClientGridControl"
        Me.ClientGridControl.Size = New System.Drawing.Size(1041, 418)
        Me.ClientGridControl.TabIndex = 6
        Me.ClientGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ClientGridView})
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 20
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'xEBC920010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1041, 579)
        Me.Name = "xEBC920010"
        Me.Text = "MÓDULO DE SEMAFOREO"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents RegisterCallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpHistoryBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ClientTreeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherOptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents ClientGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ClientGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TodosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GreenBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents YellowBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RedBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents NotesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AgendaAvaCalendarizarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AgendaAvaVerBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AgendaAvaHistorialBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
