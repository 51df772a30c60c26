<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xCRC190010
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC190010))
        Me.components = New System.ComponentModel.Container()
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TopToolsBar = New DevExpress.XtraBars.Bar()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.LockBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.UnLockBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.SaveBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.EditCompanyBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.TopMenuBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.BottomStatusBar = New DevExpress.XtraBars.Bar()
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.InstructionsBar = New DevExpress.XtraBars.Bar()
        Me.InstruccionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.NombreComercialBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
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
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SelectAllRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ClientTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.IdTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ParentIdTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.CodeTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.DescriptionTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExecutiveTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RFCTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.GiroTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.EstadoTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ClientBindingSource = New System.Windows.Forms.BindingSource()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.TopToolsBar, Me.TopMenuBar, Me.BottomStatusBar, Me.InstructionsBar, Me.FilterBar})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("430bf02b-bc96-4c31-bd8e-85b0ddf38315"))})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.SmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem, Me.BarLargeButtonItem1, Me.LockBarLargeButtonItem, Me.UnLockBarLargeButtonItem, Me.InstruccionBarStaticItem, Me.NombreComercialBarEditItem, Me.SearchBarButtonItem, Me.ClaveBarEditItem, Me.EjecutivoBarEditItem, Me.RFCBarEditItem, Me.GiroBarEditItem, Me.EstadoBarEditItem, Me.SaveBarLargeButtonItem, Me.FormTitleBarStaticItem, Me.PrintPreviewBarLargeButtonItem, Me.EditCompanyBarLargeButtonItem, Me.ExportExcelBarLargeButtonItem, Me.ExitBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TopMenuBar
        Me.GeneralBarManager.MaxItemId = 39
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5, Me.RepositoryItemTextEdit6})
        Me.GeneralBarManager.StatusBar = Me.BottomStatusBar
        '
        'TopToolsBar
        '
        Me.TopToolsBar.BarName = "Tools"
        Me.TopToolsBar.DockCol = 0
        Me.TopToolsBar.DockRow = 1
        Me.TopToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportExcelBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.LockBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.UnLockBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SaveBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EditCompanyBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.TopToolsBar.OptionsBar.AllowQuickCustomization = False
        Me.TopToolsBar.OptionsBar.DrawDragBorder = False
        Me.TopToolsBar.OptionsBar.MultiLine = True
        Me.TopToolsBar.OptionsBar.UseWholeRow = True
        Me.TopToolsBar.Text = "Tools"
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Vista Preeliminar"
        Me.PrintPreviewBarLargeButtonItem.Id = 35
        Me.PrintPreviewBarLargeButtonItem.LargeImageIndex = 13
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        ToolTipTitleItem1.Text = "Vista Preeliminar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Obtener una vista preeliminar de la configuración de grupos y filiales actual."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "SoftEjemplo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.PrintPreviewBarLargeButtonItem.SuperTip = SuperToolTip1
        '
        'ExportExcelBarLargeButtonItem
        '
        Me.ExportExcelBarLargeButtonItem.Caption = "Exportar"
        Me.ExportExcelBarLargeButtonItem.Id = 37
        Me.ExportExcelBarLargeButtonItem.LargeImageIndex = 15
        Me.ExportExcelBarLargeButtonItem.Name = "ExportExcelBarLargeButtonItem"
        ToolTipTitleItem3.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exportar el resultado actual a una hoja de excel."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "SoftEjemplo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ExportExcelBarLargeButtonItem.SuperTip = SuperToolTip2
        '
        'LockBarLargeButtonItem
        '
        Me.LockBarLargeButtonItem.Caption = "No Mover"
        Me.LockBarLargeButtonItem.Id = 22
        Me.LockBarLargeButtonItem.LargeImageIndex = 11
        Me.LockBarLargeButtonItem.Name = "LockBarLargeButtonItem"
        ToolTipTitleItem5.Text = "No mover las relaciones"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Al precionar este boton se deshabilitara la opcion de mover las relaciones entre " &
    "las empresas mediante la funcionalidad de arrastre de un registro." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "SoftEjemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.LockBarLargeButtonItem.SuperTip = SuperToolTip3
        Me.LockBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'UnLockBarLargeButtonItem
        '
        Me.UnLockBarLargeButtonItem.Caption = "Mover"
        Me.UnLockBarLargeButtonItem.Id = 23
        Me.UnLockBarLargeButtonItem.LargeImageIndex = 12
        Me.UnLockBarLargeButtonItem.Name = "UnLockBarLargeButtonItem"
        ToolTipTitleItem7.Text = "Mover las empresas."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mediante esta opcion se habilita la opcion de reordenar los grupos y filiales me" &
    "diante la funcion de arraste con el mouse de un registro." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "SoftEjemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.UnLockBarLargeButtonItem.SuperTip = SuperToolTip4
        '
        'SaveBarLargeButtonItem
        '
        Me.SaveBarLargeButtonItem.Caption = "Guardar Cambios"
        Me.SaveBarLargeButtonItem.Id = 33
        Me.SaveBarLargeButtonItem.LargeImageIndex = 8
        Me.SaveBarLargeButtonItem.Name = "SaveBarLargeButtonItem"
        ToolTipTitleItem9.Text = "Guardar cambios"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guardar los cambios realizados en la base de datos, si no guarda los cambios rea" &
    "lizados en las filiales los cambios seran ignorados."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "SoftEjemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SaveBarLargeButtonItem.SuperTip = SuperToolTip5
        '
        'EditCompanyBarLargeButtonItem
        '
        Me.EditCompanyBarLargeButtonItem.Caption = "Editar"
        Me.EditCompanyBarLargeButtonItem.Id = 36
        Me.EditCompanyBarLargeButtonItem.LargeImageIndex = 14
        Me.EditCompanyBarLargeButtonItem.Name = "EditCompanyBarLargeButtonItem"
        ToolTipTitleItem11.Text = "Editar Empresa."
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Editar los datos de una empresa."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "SoftEjemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.EditCompanyBarLargeButtonItem.SuperTip = SuperToolTip6
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 38
        Me.ExitBarLargeButtonItem.LargeImageIndex = 0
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
        Me.FormTitleBarStaticItem.Caption = "CONFIGURACION DE GRUPOS Y FILIALES"
        Me.FormTitleBarStaticItem.Id = 34
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.FormTitleBarStaticItem.Name = "FormTitleBarStaticItem"
        Me.FormTitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BottomStatusBar
        '
        Me.BottomStatusBar.BarName = "Status bar"
        Me.BottomStatusBar.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.BottomStatusBar.DockCol = 0
        Me.BottomStatusBar.DockRow = 0
        Me.BottomStatusBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.BottomStatusBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormNameBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.VersionBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.UserNameBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgramMessageBarStaticItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgressBarEditItem)})
        Me.BottomStatusBar.OptionsBar.AllowQuickCustomization = False
        Me.BottomStatusBar.OptionsBar.DrawDragBorder = False
        Me.BottomStatusBar.OptionsBar.UseWholeRow = True
        Me.BottomStatusBar.Text = "Status bar"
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
        'InstructionsBar
        '
        Me.InstructionsBar.BarName = "Barra de filtros"
        Me.InstructionsBar.DockCol = 0
        Me.InstructionsBar.DockRow = 3
        Me.InstructionsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.InstructionsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InstruccionBarStaticItem)})
        Me.InstructionsBar.OptionsBar.AllowQuickCustomization = False
        Me.InstructionsBar.OptionsBar.DrawDragBorder = False
        Me.InstructionsBar.OptionsBar.MultiLine = True
        Me.InstructionsBar.OptionsBar.UseWholeRow = True
        Me.InstructionsBar.Text = "Custom 5"
        '
        'InstruccionBarStaticItem
        '
        Me.InstruccionBarStaticItem.Caption = "Haga click sobre la empresa que desea mover y arrastre la empresa sin soltarla, " &
    "suelte el registro sobre la empresa a la cual desea asignar la filial."
        Me.InstruccionBarStaticItem.Id = 24
        Me.InstruccionBarStaticItem.Name = "InstruccionBarStaticItem"
        Me.InstruccionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'FilterBar
        '
        Me.FilterBar.BarName = "FilterBar"
        Me.FilterBar.DockCol = 0
        Me.FilterBar.DockRow = 2
        Me.FilterBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FilterBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.NombreComercialBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ClaveBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EjecutivoBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RFCBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.GiroBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.EstadoBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SearchBarButtonItem)})
        Me.FilterBar.OptionsBar.DrawDragBorder = False
        Me.FilterBar.OptionsBar.MultiLine = True
        Me.FilterBar.OptionsBar.UseWholeRow = True
        Me.FilterBar.Text = "FilterBar"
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
        ToolTipTitleItem13.Text = "Busqueda x RFC"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Escribe el rfc o parte del rfc a buscar en el arbol de empresas."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "SoftEjemplo"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.RFCBarEditItem.SuperTip = SuperToolTip7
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
        ToolTipTitleItem15.Text = "Busqueda x Estado"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Escribe el nombre del estado a buscar en el arbol de empresas."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "SoftEjemplo"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.EstadoBarEditItem.SuperTip = SuperToolTip8
        Me.EstadoBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.EstadoBarEditItem.Width = 100
        '
        'RepositoryItemTextEdit6
        '
        Me.RepositoryItemTextEdit6.AutoHeight = False
        Me.RepositoryItemTextEdit6.Name = "RepositoryItemTextEdit6"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 27
        Me.SearchBarButtonItem.ImageIndex = 3
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        Me.SearchBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem17.Text = "Buscar una empresa"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Llena alguno de los parámetros para establecer un filtro de busqueda de empresas." &
    ""
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "SoftEjemplo"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip9
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 165)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 514)
        Me.barDockControlBottom.Size = New System.Drawing.Size(774, 30)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 165)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 349)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 165)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 349)
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "win_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "user_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "inf_32.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "zoom_16.png")
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = "Prueba"
        Me.BarLargeButtonItem1.Id = 9
        Me.BarLargeButtonItem1.LargeImageIndex = 0
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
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
        '
        'SelectAllRepositoryItemCheckEdit
        '
        Me.SelectAllRepositoryItemCheckEdit.AutoHeight = False
        Me.SelectAllRepositoryItemCheckEdit.DisplayValueUnchecked = "Seleccionar todos"
        Me.SelectAllRepositoryItemCheckEdit.Name = "SelectAllRepositoryItemCheckEdit"
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "DevExpress Style"
        '
        'ClientTreeList
        '
        Me.ClientTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.IdTreeListColumn, Me.ParentIdTreeListColumn, Me.CodeTreeListColumn, Me.DescriptionTreeListColumn, Me.ExecutiveTreeListColumn, Me.RFCTreeListColumn, Me.GiroTreeListColumn, Me.EstadoTreeListColumn})
        Me.ClientTreeList.DataSource = Me.ClientBindingSource
        Me.ClientTreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientTreeList.KeyFieldName = ""
        Me.ClientTreeList.Location = New System.Drawing.Point(0, 165)
        Me.ClientTreeList.Name = "ClientTreeList"
        Me.ClientTreeList.OptionsBehavior.EnableFiltering = True
        Me.ClientTreeList.OptionsBehavior.PopulateServiceColumns = True
        Me.ClientTreeList.OptionsSelection.MultiSelect = True
        Me.ClientTreeList.OptionsView.ShowSummaryFooter = True
        Me.ClientTreeList.ParentFieldName = ""
        Me.ClientTreeList.Size = New System.Drawing.Size(774, 349)
        Me.ClientTreeList.TabIndex = 4
        '
        'IdTreeListColumn
        '
        Me.IdTreeListColumn.Caption = "Id"
        Me.IdTreeListColumn.FieldName = "id"
        Me.IdTreeListColumn.Name = "IdTreeListColumn"
        '
        'ParentIdTreeListColumn
        '
        Me.ParentIdTreeListColumn.Caption = "Padre"
        Me.ParentIdTreeListColumn.FieldName = "parentid"
        Me.ParentIdTreeListColumn.Name = "ParentIdTreeListColumn"
        '
        'CodeTreeListColumn
        '
        Me.CodeTreeListColumn.Caption = "Clave"
        Me.CodeTreeListColumn.FieldName = "code"
        Me.CodeTreeListColumn.Name = "CodeTreeListColumn"
        Me.CodeTreeListColumn.OptionsColumn.AllowEdit = False
        Me.CodeTreeListColumn.OptionsColumn.AllowFocus = False
        Me.CodeTreeListColumn.OptionsColumn.FixedWidth = True
        Me.CodeTreeListColumn.Visible = True
        Me.CodeTreeListColumn.VisibleIndex = 1
        '
        'DescriptionTreeListColumn
        '
        Me.DescriptionTreeListColumn.AllNodesSummary = True
        Me.DescriptionTreeListColumn.Caption = "Nombre Comercial"
        Me.DescriptionTreeListColumn.FieldName = "description"
        Me.DescriptionTreeListColumn.Name = "DescriptionTreeListColumn"
        Me.DescriptionTreeListColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionTreeListColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionTreeListColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionTreeListColumn.SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Count
        Me.DescriptionTreeListColumn.Visible = True
        Me.DescriptionTreeListColumn.VisibleIndex = 0
        Me.DescriptionTreeListColumn.Width = 243
        '
        'ExecutiveTreeListColumn
        '
        Me.ExecutiveTreeListColumn.Caption = "Ejecutivo"
        Me.ExecutiveTreeListColumn.FieldName = "ejecutivo"
        Me.ExecutiveTreeListColumn.Name = "ExecutiveTreeListColumn"
        Me.ExecutiveTreeListColumn.OptionsColumn.AllowEdit = False
        Me.ExecutiveTreeListColumn.OptionsColumn.AllowFocus = False
        Me.ExecutiveTreeListColumn.Visible = True
        Me.ExecutiveTreeListColumn.VisibleIndex = 2
        Me.ExecutiveTreeListColumn.Width = 91
        '
        'RFCTreeListColumn
        '
        Me.RFCTreeListColumn.Caption = "RFC"
        Me.RFCTreeListColumn.FieldName = "rfc"
        Me.RFCTreeListColumn.Name = "RFCTreeListColumn"
        Me.RFCTreeListColumn.OptionsColumn.AllowEdit = False
        Me.RFCTreeListColumn.OptionsColumn.AllowFocus = False
        Me.RFCTreeListColumn.OptionsColumn.ReadOnly = True
        Me.RFCTreeListColumn.Visible = True
        Me.RFCTreeListColumn.VisibleIndex = 3
        Me.RFCTreeListColumn.Width = 91
        '
        'GiroTreeListColumn
        '
        Me.GiroTreeListColumn.Caption = "Giro"
        Me.GiroTreeListColumn.FieldName = "giro"
        Me.GiroTreeListColumn.Name = "GiroTreeListColumn"
        Me.GiroTreeListColumn.OptionsColumn.AllowEdit = False
        Me.GiroTreeListColumn.OptionsColumn.AllowFocus = False
        Me.GiroTreeListColumn.OptionsColumn.ReadOnly = True
        Me.GiroTreeListColumn.Visible = True
        Me.GiroTreeListColumn.VisibleIndex = 4
        Me.GiroTreeListColumn.Width = 92
        '
        'EstadoTreeListColumn
        '
        Me.EstadoTreeListColumn.Caption = "Estado"
        Me.EstadoTreeListColumn.FieldName = "estado"
        Me.EstadoTreeListColumn.Name = "EstadoTreeListColumn"
        Me.EstadoTreeListColumn.OptionsColumn.AllowEdit = False
        Me.EstadoTreeListColumn.OptionsColumn.AllowFocus = False
        Me.EstadoTreeListColumn.OptionsColumn.ReadOnly = True
        Me.EstadoTreeListColumn.Visible = True
        Me.EstadoTreeListColumn.VisibleIndex = 5
        Me.EstadoTreeListColumn.Width = 92
        '
        'xCRC190010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.ClientTreeList)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "xCRC190010"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CRM"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientTreeList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    '----------------------------------------------------------------------------------------------------
    '   BarManager
    '----------------------------------------------------------------------------------------------------
    Public WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Public WithEvents TopToolsBar As DevExpress.XtraBars.Bar
    Public WithEvents TopMenuBar As DevExpress.XtraBars.Bar
    Public WithEvents BottomStatusBar As DevExpress.XtraBars.Bar
    Public WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents InstructionsBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SelectAllRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ClientTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents CodeTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents DescriptionTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents LockBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents UnLockBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents InstruccionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ExecutiveTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents NombreComercialBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ClaveBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EjecutivoBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RFCTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents GiroTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents EstadoTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RFCBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GiroBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents EstadoBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents IdTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents ParentIdTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents SaveBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ClientBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents EditCompanyBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
End Class
