<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XCRC230010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XCRC230010))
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
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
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
        Me.btnReplicarTodos = New DevExpress.XtraBars.BarButtonItem()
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
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewBarEditItem, Me.FilterBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem, Me.ClientTreeBarButtonItem, Me.btnReplicarTodos})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ClientManagerRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ViewRepositoryItemLookUpEdit})
        Me.RibbonControl.Size = New System.Drawing.Size(916, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ClientGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(916, 417)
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
        ToolTipTitleItem1.Text = "Ver"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica los registros con los cuales desea trabajar"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Fabrikam"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ViewBarEditItem.SuperTip = SuperToolTip1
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
        ToolTipTitleItem3.Text = "Filtrar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permitir filtrar la vista actual."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Fabrikam"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.FilterBarButtonItem.SuperTip = SuperToolTip2
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Previa"
        Me.PrintPreviewBarButtonItem.Description = "Abre una vista previa a una impresion con la vista actual."
        Me.PrintPreviewBarButtonItem.Id = 10
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 8
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem5.Text = "Vista Previa"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Abre una vista previa a una impresion con la vista actual."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Fabrikam"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip3
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Description = "Exporta la vista actual a una hoja de excel."
        Me.ExportExcelBarButtonItem.Id = 11
        Me.ExportExcelBarButtonItem.LargeImageIndex = 10
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem7.Text = "Exportar a Excel"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Exporta la vista actual a una hoja de excel."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Fabrikam"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip4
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
        ToolTipTitleItem9.Text = "Agregar Nueva"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Agregue una nueva empresa."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Fabrikam"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.AddBarButtonItem.SuperTip = SuperToolTip5
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Description = "Editar la empresa actualmente seleccionada."
        Me.EditBarButtonItem.Enabled = False
        Me.EditBarButtonItem.Id = 13
        Me.EditBarButtonItem.LargeImageIndex = 1
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem11.Text = "Editar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Editar la empresa actualmente seleccionada."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Fabrikam"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.EditBarButtonItem.SuperTip = SuperToolTip6
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Description = "Borra la empresa actualmente seleccionada."
        Me.DeleteBarButtonItem.Id = 14
        Me.DeleteBarButtonItem.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem13.Text = "Borrar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Borra la empresa actualmente seleccionada."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Fabrikam"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip7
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
        ToolTipTitleItem15.Text = "Registrar Llamada"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Registra una llamada realizada a la empresa seleccionada."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Fabrikam"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip8
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        Me.FollowUpBarButtonItem.Id = 16
        Me.FollowUpBarButtonItem.LargeImageIndex = 4
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        ToolTipTitleItem17.Text = "Calendarizar Seguimiento"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Calendariza una actividad de seguimiento a la empresa actualmente seleccioanda."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Fabrikam"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip9
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" &
    "a seleccioanda."
        Me.FollowUpHistoryBarButtonItem.Id = 17
        Me.FollowUpHistoryBarButtonItem.LargeImageIndex = 5
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        ToolTipTitleItem19.Text = "Historial de Seguimientos"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Muestra una pantalla con el historial de los seguimientos registrados a la empres" &
    "a seleccioanda."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Fabrikam"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip10
        '
        'OtherOptionsRibbonPageGroup
        '
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ClientTreeBarButtonItem)
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.btnReplicarTodos)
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
        ToolTipTitleItem21.Text = "Ver Árbol"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Ver el árbol de relación de las empresas."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Fabrikam"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.ClientTreeBarButtonItem.SuperTip = SuperToolTip11
        '
        'btnReplicarTodos
        '
        Me.btnReplicarTodos.Caption = "Replicar Todo al Front"
        Me.btnReplicarTodos.Id = 19
        Me.btnReplicarTodos.Name = "btnReplicarTodos"
        Me.btnReplicarTodos.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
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
        Me.ClientGridControl.Size = New System.Drawing.Size(916, 417)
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
        'XCRC230010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(916, 579)
        Me.Name = "XCRC230010"
        Me.Text = "REPLICA MASIVA DE EMPRESAS"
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
    Friend WithEvents btnReplicarTodos As DevExpress.XtraBars.BarButtonItem
End Class
