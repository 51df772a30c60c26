Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC900010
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC900010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddSemaphoreBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditSemaphoreBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteSemaphoreBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ProcessBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExecuteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BotonesDeProcesoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.SemaphoreGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SemaphoreGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ScheduleRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReportGreenRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReportYellowRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReportRedRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PrincipalReportRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.UseScheduleRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SemaphoreGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SemaphoreGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportGreenRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportYellowRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportRedRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrincipalReportRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UseScheduleRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddSemaphoreBarButtonItem, Me.EditSemaphoreBarButtonItem, Me.DeleteSemaphoreBarButtonItem, Me.BotonesDeProcesoBarButtonItem, Me.ExecuteBarButtonItem, Me.ProcessBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 24
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SemaphoreGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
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
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup4, Me.ToolsRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddSemaphoreBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditSemaphoreBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteSemaphoreBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'AddSemaphoreBarButtonItem
        '
        Me.AddSemaphoreBarButtonItem.Caption = "Agregar Semaforo"
        Me.AddSemaphoreBarButtonItem.Id = 8
        Me.AddSemaphoreBarButtonItem.LargeImageIndex = 6
        Me.AddSemaphoreBarButtonItem.Name = "AddSemaphoreBarButtonItem"
        '
        'EditSemaphoreBarButtonItem
        '
        Me.EditSemaphoreBarButtonItem.Caption = "Editar Semaforo"
        Me.EditSemaphoreBarButtonItem.Id = 9
        Me.EditSemaphoreBarButtonItem.LargeImageIndex = 5
        Me.EditSemaphoreBarButtonItem.Name = "EditSemaphoreBarButtonItem"
        '
        'DeleteSemaphoreBarButtonItem
        '
        Me.DeleteSemaphoreBarButtonItem.Caption = "Eliminar"
        Me.DeleteSemaphoreBarButtonItem.Id = 10
        Me.DeleteSemaphoreBarButtonItem.LargeImageIndex = 4
        Me.DeleteSemaphoreBarButtonItem.Name = "DeleteSemaphoreBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ProcessBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Procesos"
        '
        'ProcessBarButtonItem
        '
        Me.ProcessBarButtonItem.Caption = "Procesos"
        Me.ProcessBarButtonItem.Id = 20
        Me.ProcessBarButtonItem.LargeImageIndex = 7
        Me.ProcessBarButtonItem.Name = "ProcessBarButtonItem"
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
        Me.ExecuteBarButtonItem.Id = 18
        Me.ExecuteBarButtonItem.LargeImageIndex = 8
        Me.ExecuteBarButtonItem.Name = "ExecuteBarButtonItem"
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
        Me.PrintPreviewBarButtonItem.Id = 21
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 10
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem1.Text = "Vista Previa"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Ejecuta una vista previa a la impresión."
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "EjemploSoft"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip1.Items.Add(ToolTipTitleItem15)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip1
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 22
        Me.ExportExcelBarButtonItem.LargeImageIndex = 9
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem16.Text = "Exportar a Excel"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Exporta la vista actual a una hoja de Excel"
        ToolTipTitleItem17.LeftIndent = 6
        ToolTipTitleItem17.Text = "EjemploSoft"
        SuperToolTip2.Items.Add(ToolTipTitleItem16)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip2.Items.Add(ToolTipTitleItem17)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip2
        '
        'BotonesDeProcesoBarButtonItem
        '
        Me.BotonesDeProcesoBarButtonItem.Caption = "Botones de Procesos"
        Me.BotonesDeProcesoBarButtonItem.Id = 11
        Me.BotonesDeProcesoBarButtonItem.LargeImageIndex = 7
        Me.BotonesDeProcesoBarButtonItem.Name = "BotonesDeProcesoBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Shield 3 Check.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Shield 3 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Shield 3 Warning.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Shield 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Symbol Configuration 2.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Bank 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Search.png")
        '
        'SemaphoreGridControl
        '
        Me.SemaphoreGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SemaphoreGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SemaphoreGridControl.MainView = Me.SemaphoreGridView
        Me.SemaphoreGridControl.MenuManager = Me.RibbonControl
        Me.SemaphoreGridControl.Name = "SemaphoreGridControl"
        Me.SemaphoreGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ScheduleRepositoryItemLookUpEdit, Me.ReportGreenRepositoryItemLookUpEdit, Me.ReportYellowRepositoryItemLookUpEdit, Me.ReportRedRepositoryItemLookUpEdit, Me.PrincipalReportRepositoryItemLookUpEdit, Me.UseScheduleRepositoryItemCheckEdit})
        Me.SemaphoreGridControl.Size = New System.Drawing.Size(782, 404)
        Me.SemaphoreGridControl.TabIndex = 0
        Me.SemaphoreGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SemaphoreGridView})
        '
        'SemaphoreGridView
        '
        Me.SemaphoreGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.SemaphoreGridView.GridControl = Me.SemaphoreGridControl
        Me.SemaphoreGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por dicha columna."
        Me.SemaphoreGridView.Name = "SemaphoreGridView"
        Me.SemaphoreGridView.OptionsBehavior.Editable = False
        Me.SemaphoreGridView.OptionsBehavior.ReadOnly = True
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Id"
        Me.GridColumn1.FieldName = "Id"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 84
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Codigo"
        Me.GridColumn2.FieldName = "Code"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 100
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Nombre"
        Me.GridColumn3.FieldName = "Name"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 100
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Descripcion"
        Me.GridColumn4.FieldName = "Description"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 77
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Agenda"
        Me.GridColumn5.ColumnEdit = Me.ScheduleRepositoryItemLookUpEdit
        Me.GridColumn5.FieldName = "ScheduleId"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 77
        '
        'ScheduleRepositoryItemLookUpEdit
        '
        Me.ScheduleRepositoryItemLookUpEdit.AutoHeight = False
        Me.ScheduleRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ScheduleRepositoryItemLookUpEdit.Name = "ScheduleRepositoryItemLookUpEdit"
        Me.ScheduleRepositoryItemLookUpEdit.NullText = ""
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Filtro Verde"
        Me.GridColumn6.ColumnEdit = Me.ReportGreenRepositoryItemLookUpEdit
        Me.GridColumn6.FieldName = "ReportGreenId"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 77
        '
        'ReportGreenRepositoryItemLookUpEdit
        '
        Me.ReportGreenRepositoryItemLookUpEdit.AutoHeight = False
        Me.ReportGreenRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReportGreenRepositoryItemLookUpEdit.Name = "ReportGreenRepositoryItemLookUpEdit"
        Me.ReportGreenRepositoryItemLookUpEdit.NullText = ""
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Filtro Amarillo"
        Me.GridColumn7.ColumnEdit = Me.ReportYellowRepositoryItemLookUpEdit
        Me.GridColumn7.FieldName = "ReportYellowId"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.ReadOnly = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 7
        Me.GridColumn7.Width = 77
        '
        'ReportYellowRepositoryItemLookUpEdit
        '
        Me.ReportYellowRepositoryItemLookUpEdit.AutoHeight = False
        Me.ReportYellowRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReportYellowRepositoryItemLookUpEdit.Name = "ReportYellowRepositoryItemLookUpEdit"
        Me.ReportYellowRepositoryItemLookUpEdit.NullText = ""
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Filtro Rojo"
        Me.GridColumn8.ColumnEdit = Me.ReportRedRepositoryItemLookUpEdit
        Me.GridColumn8.FieldName = "ReportRedId"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 8
        Me.GridColumn8.Width = 95
        '
        'ReportRedRepositoryItemLookUpEdit
        '
        Me.ReportRedRepositoryItemLookUpEdit.AutoHeight = False
        Me.ReportRedRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReportRedRepositoryItemLookUpEdit.Name = "ReportRedRepositoryItemLookUpEdit"
        Me.ReportRedRepositoryItemLookUpEdit.NullText = ""
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Reporte Principal"
        Me.GridColumn9.ColumnEdit = Me.PrincipalReportRepositoryItemLookUpEdit
        Me.GridColumn9.FieldName = "PrincipalReportId"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        Me.GridColumn9.Width = 77
        '
        'PrincipalReportRepositoryItemLookUpEdit
        '
        Me.PrincipalReportRepositoryItemLookUpEdit.AutoHeight = False
        Me.PrincipalReportRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PrincipalReportRepositoryItemLookUpEdit.Name = "PrincipalReportRepositoryItemLookUpEdit"
        Me.PrincipalReportRepositoryItemLookUpEdit.NullText = ""
        '
        'UseScheduleRepositoryItemCheckEdit
        '
        Me.UseScheduleRepositoryItemCheckEdit.AutoHeight = False
        Me.UseScheduleRepositoryItemCheckEdit.Name = "UseScheduleRepositoryItemCheckEdit"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 23
        Me.SearchBarButtonItem.LargeImageIndex = 11
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBC900010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC900010"
        Me.Text = "Configuración del Semáforo"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SemaphoreGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SemaphoreGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportGreenRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportYellowRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportRedRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrincipalReportRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UseScheduleRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AddSemaphoreBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditSemaphoreBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteSemaphoreBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BotonesDeProcesoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SemaphoreGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SemaphoreGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ScheduleRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ReportGreenRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ReportYellowRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ReportRedRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents PrincipalReportRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents UseScheduleRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RibbonPageGroup4 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExecuteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
