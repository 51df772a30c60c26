Namespace CRM.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC100011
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC100011))
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem35 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem36 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem20 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem21 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem22 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem23 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem24 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem25 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem26 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip28 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem44 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem27 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem49 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ClientManagerRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ViewRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.FilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegisterCallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherOptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ClientTreeBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ClientGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ClientGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewBarEditItem, Me.FilterBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem, Me.ClientTreeBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ClientManagerRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ViewRepositoryItemLookUpEdit})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ClientGridControl)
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
        '
        'ClientManagerRibbonPage
        '
        Me.ClientManagerRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.ABCRibbonPageGroup, Me.FollowUpRibbonPageGroup, Me.OtherOptionsRibbonPageGroup, Me.ProcessesRibbonPageGroup})
        Me.ClientManagerRibbonPage.Name = "ClientManagerRibbonPage"
        Me.ClientManagerRibbonPage.Text = "Seguimiento a Empresas"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ViewBarEditItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.FilterBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'ViewBarEditItem
        '
        Me.ViewBarEditItem.Caption = "Ver:"
        Me.ViewBarEditItem.Description = "Indica los registros con los cuales desea trabajar"
        Me.ViewBarEditItem.Edit = Me.ViewRepositoryItemLookUpEdit
        Me.ViewBarEditItem.Id = 8
        Me.ViewBarEditItem.Name = "ViewBarEditItem"
        ToolTipTitleItem28.Text = "Ver"
        ToolTipItem34.LeftIndent = 6
        ToolTipItem34.Text = "Indica los registros con los cuales desea trabajar"
        ToolTipTitleItem29.LeftIndent = 6
        ToolTipTitleItem29.Text = "RalleNia"
        SuperToolTip18.Items.Add(ToolTipTitleItem28)
        SuperToolTip18.Items.Add(ToolTipItem34)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip18.Items.Add(ToolTipTitleItem29)
        Me.ViewBarEditItem.SuperTip = SuperToolTip18
        Me.ViewBarEditItem.Width = 120
        '
        'ViewRepositoryItemLookUpEdit
        '
        Me.ViewRepositoryItemLookUpEdit.AutoHeight = False
        Me.ViewRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ViewRepositoryItemLookUpEdit.Name = "ViewRepositoryItemLookUpEdit"
        Me.ViewRepositoryItemLookUpEdit.NullText = "[Seleccione una vista]"
        '
        'FilterBarButtonItem
        '
        Me.FilterBarButtonItem.Caption = "Filtrar"
        Me.FilterBarButtonItem.Description = "Permitir filtrar la vista actual"
        Me.FilterBarButtonItem.Id = 9
        Me.FilterBarButtonItem.LargeImageIndex = 11
        Me.FilterBarButtonItem.Name = "FilterBarButtonItem"
        ToolTipTitleItem30.Text = "Filtrar"
        ToolTipItem35.LeftIndent = 6
        ToolTipItem35.Text = "Permitir filtrar la vista actual."
        ToolTipTitleItem31.LeftIndent = 6
        ToolTipTitleItem31.Text = "RalleNia"
        SuperToolTip19.Items.Add(ToolTipTitleItem30)
        SuperToolTip19.Items.Add(ToolTipItem35)
        SuperToolTip19.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip19.Items.Add(ToolTipTitleItem31)
        Me.FilterBarButtonItem.SuperTip = SuperToolTip19
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Description = "Abre una vista previa a una impresion con la vista actual."
        Me.PrintPreviewBarButtonItem.Id = 10
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 8
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem32.Text = "Vista Previa"
        ToolTipItem36.LeftIndent = 6
        ToolTipItem36.Text = "Abre una vista previa a una impresion con la vista actual."
        ToolTipTitleItem33.LeftIndent = 6
        ToolTipTitleItem33.Text = "RalleNia"
        SuperToolTip20.Items.Add(ToolTipTitleItem32)
        SuperToolTip20.Items.Add(ToolTipItem36)
        SuperToolTip20.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip20.Items.Add(ToolTipTitleItem33)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip20
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Description = "Exporta la vista actual a una hoja de excel."
        Me.ExportExcelBarButtonItem.Id = 11
        Me.ExportExcelBarButtonItem.LargeImageIndex = 10
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem34.Text = "Exportar a Excel"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem35.LeftIndent = 6
        ToolTipTitleItem35.Text = "RalleNia"
        SuperToolTip21.Items.Add(ToolTipTitleItem34)
        SuperToolTip21.Items.Add(ToolTipItem37)
        SuperToolTip21.Items.Add(ToolTipSeparatorItem20)
        SuperToolTip21.Items.Add(ToolTipTitleItem35)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip21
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
        Me.AddBarButtonItem.Caption = "Agregar Nueva"
        Me.AddBarButtonItem.Description = "Agregue una nueva empresa."
        Me.AddBarButtonItem.Id = 12
        Me.AddBarButtonItem.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem36.Text = "Agregar Nueva"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Agregue una nueva empresa."
        ToolTipTitleItem37.LeftIndent = 6
        ToolTipTitleItem37.Text = "RalleNia"
        SuperToolTip22.Items.Add(ToolTipTitleItem36)
        SuperToolTip22.Items.Add(ToolTipItem38)
        SuperToolTip22.Items.Add(ToolTipSeparatorItem21)
        SuperToolTip22.Items.Add(ToolTipTitleItem37)
        Me.AddBarButtonItem.SuperTip = SuperToolTip22
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Description = "Editar la empresa actualmente seleccionada."
        Me.EditBarButtonItem.Id = 13
        Me.EditBarButtonItem.LargeImageIndex = 1
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem38.Text = "Editar"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Editar la empresa actualmente seleccionada."
        ToolTipTitleItem39.LeftIndent = 6
        ToolTipTitleItem39.Text = "RalleNia"
        SuperToolTip23.Items.Add(ToolTipTitleItem38)
        SuperToolTip23.Items.Add(ToolTipItem39)
        SuperToolTip23.Items.Add(ToolTipSeparatorItem22)
        SuperToolTip23.Items.Add(ToolTipTitleItem39)
        Me.EditBarButtonItem.SuperTip = SuperToolTip23
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Description = "Borra la empresa actualmente seleccionada."
        Me.DeleteBarButtonItem.Id = 14
        Me.DeleteBarButtonItem.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem40.Text = "Borrar"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Borra la empresa actualmente seleccionada."
        ToolTipTitleItem41.LeftIndent = 6
        ToolTipTitleItem41.Text = "RalleNia"
        SuperToolTip24.Items.Add(ToolTipTitleItem40)
        SuperToolTip24.Items.Add(ToolTipItem40)
        SuperToolTip24.Items.Add(ToolTipSeparatorItem23)
        SuperToolTip24.Items.Add(ToolTipTitleItem41)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip24
        '
        'FollowUpRibbonPageGroup
        '
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.RegisterCallBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpHistoryBarButtonItem)
        Me.FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        Me.FollowUpRibbonPageGroup.Text = "Seguimientos"
        '
        'RegisterCallBarButtonItem
        '
        Me.RegisterCallBarButtonItem.Caption = "Registrar Llamada"
        Me.RegisterCallBarButtonItem.Description = "Registra una llamada realizada a la empresa seleccionada."
        Me.RegisterCallBarButtonItem.Id = 15
        Me.RegisterCallBarButtonItem.LargeImageIndex = 3
        Me.RegisterCallBarButtonItem.Name = "RegisterCallBarButtonItem"
        ToolTipTitleItem42.Text = "Registrar Llamada"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Registra una llamada realizada a la empresa seleccionada."
        ToolTipTitleItem43.LeftIndent = 6
        ToolTipTitleItem43.Text = "RalleNia"
        SuperToolTip25.Items.Add(ToolTipTitleItem42)
        SuperToolTip25.Items.Add(ToolTipItem41)
        SuperToolTip25.Items.Add(ToolTipSeparatorItem24)
        SuperToolTip25.Items.Add(ToolTipTitleItem43)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip25
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        Me.FollowUpBarButtonItem.Id = 16
        Me.FollowUpBarButtonItem.LargeImageIndex = 4
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        ToolTipTitleItem44.Text = "Calendarizar Seguimiento"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        ToolTipTitleItem45.LeftIndent = 6
        ToolTipTitleItem45.Text = "RalleNia"
        SuperToolTip26.Items.Add(ToolTipTitleItem44)
        SuperToolTip26.Items.Add(ToolTipItem42)
        SuperToolTip26.Items.Add(ToolTipSeparatorItem25)
        SuperToolTip26.Items.Add(ToolTipTitleItem45)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip26
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" & _
    "a seleccioanda."
        Me.FollowUpHistoryBarButtonItem.Id = 17
        Me.FollowUpHistoryBarButtonItem.LargeImageIndex = 5
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        ToolTipTitleItem46.Text = "Historial de Seguimientos"
        ToolTipItem43.LeftIndent = 6
        ToolTipItem43.Text = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" & _
    "a seleccioanda."
        ToolTipTitleItem47.LeftIndent = 6
        ToolTipTitleItem47.Text = "RalleNia"
        SuperToolTip27.Items.Add(ToolTipTitleItem46)
        SuperToolTip27.Items.Add(ToolTipItem43)
        SuperToolTip27.Items.Add(ToolTipSeparatorItem26)
        SuperToolTip27.Items.Add(ToolTipTitleItem47)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip27
        '
        'OtherOptionsRibbonPageGroup
        '
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ClientTreeBarButtonItem)
        Me.OtherOptionsRibbonPageGroup.Name = "OtherOptionsRibbonPageGroup"
        Me.OtherOptionsRibbonPageGroup.Text = "Otras Herramientas"
        '
        'ClientTreeBarButtonItem
        '
        Me.ClientTreeBarButtonItem.Caption = "Ver Arbol"
        Me.ClientTreeBarButtonItem.Description = "Ver el arbol de relación entre las empresas."
        Me.ClientTreeBarButtonItem.Id = 18
        Me.ClientTreeBarButtonItem.LargeImageIndex = 9
        Me.ClientTreeBarButtonItem.Name = "ClientTreeBarButtonItem"
        ToolTipTitleItem48.Text = "Ver Árbol"
        ToolTipItem44.LeftIndent = 6
        ToolTipItem44.Text = "Ver el árbol de relación de las empresas."
        ToolTipTitleItem49.LeftIndent = 6
        ToolTipTitleItem49.Text = "RalleNia"
        SuperToolTip28.Items.Add(ToolTipTitleItem48)
        SuperToolTip28.Items.Add(ToolTipItem44)
        SuperToolTip28.Items.Add(ToolTipSeparatorItem27)
        SuperToolTip28.Items.Add(ToolTipTitleItem49)
        Me.ClientTreeBarButtonItem.SuperTip = SuperToolTip28
        '
        'ProcessesRibbonPageGroup
        '
        Me.ProcessesRibbonPageGroup.Name = "ProcessesRibbonPageGroup"
        Me.ProcessesRibbonPageGroup.Text = "Procesos"
        '
        'ClientGridControl
        '
        Me.ClientGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ClientGridControl.MainView = Me.ClientGridView
        Me.ClientGridControl.MenuManager = Me.RibbonControl
        Me.ClientGridControl.Name = "ClientGridControl"
        Me.ClientGridControl.Size = New System.Drawing.Size(782, 417)
        Me.ClientGridControl.TabIndex = 0
        Me.ClientGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ClientGridView})
        '
        'ClientGridView
        '
        Me.ClientGridView.GridControl = Me.ClientGridControl
        Me.ClientGridView.GroupPanelText = "Arrastre una columna aqui para filtrar en base a esa columna"
        Me.ClientGridView.Name = "ClientGridView"
        Me.ClientGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.Editable = False
        Me.ClientGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ClientGridView.OptionsView.ShowFooter = True
        '
        'xCRC100011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCRC100011"
        Me.Text = "SEGUIMIENTO A EMPRESAS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ViewBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ViewRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ClientManagerRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FilterBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClientGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ClientGridView As DevExpress.XtraGrid.Views.Grid.GridView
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
    Friend WithEvents ClientTreeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherOptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
