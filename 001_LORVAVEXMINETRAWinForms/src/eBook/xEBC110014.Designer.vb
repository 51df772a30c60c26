Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC110014

    ' The designer body of this form was not in the sources: this InitializeComponent creates the
    ' controls the code declares. The ribbon page holds the capture commands; under it come the
    ' toolbar, the document number bar and the work area, where the header fields are built at run
    ' time on pnlEncabezado and the detail grid with its totals sits on pnlDetail.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EbookCapturaRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.OtherOptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AdvancedSearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NavigateRowsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImportDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportDetailToExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImportDetailFromExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NotesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReportsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OptionalProcessBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TaskListsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FormulationsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SignDocBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.KeyHelpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.XtraMinetraToolBar2 = New LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblNumDoc = New System.Windows.Forms.Label()
        Me.txtNumDoc = New System.Windows.Forms.TextBox()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.lblDocumentInformation = New System.Windows.Forms.Label()
        Me.WorkAreaXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.dgvDetail = New CLS_EBOOKCAPTURA_DATAGRIDVIEW()
        Me.dgvSummatories = New System.Windows.Forms.DataGridView()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewDocumentBarButtonItem, Me.SaveBarButtonItem, Me.DeleteDocumentBarButtonItem, Me.AdvancedSearchBarButtonItem, Me.NavigateRowsBarButtonItem, Me.ImportDocumentBarButtonItem, Me.ExportDocumentBarButtonItem, Me.ExportDetailToExcelBarButtonItem, Me.ImportDetailFromExcelBarButtonItem, Me.NotesBarButtonItem, Me.ReportsBarButtonItem, Me.OptionalProcessBarButtonItem, Me.TaskListsBarButtonItem, Me.FormulationsBarButtonItem, Me.SignDocBarButtonItem, Me.KeyHelpBarButtonItem})
        Me.RibbonControl.Pages.Insert(0, Me.EbookCapturaRibbonPage)
        Me.EbookCapturaRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.OtherOptionsRibbonPageGroup})
        Me.EbookCapturaRibbonPage.Name = "EbookCapturaRibbonPage"
        Me.EbookCapturaRibbonPage.Text = "Captura"
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "Documento"
        Me.OtherOptionsRibbonPageGroup.Name = "OtherOptionsRibbonPageGroup"
        Me.OtherOptionsRibbonPageGroup.Text = "Otras opciones"
        Me.NewDocumentBarButtonItem.Caption = "Nuevo"
        Me.NewDocumentBarButtonItem.Id = 40
        Me.NewDocumentBarButtonItem.Name = "NewDocumentBarButtonItem"
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.NewDocumentBarButtonItem)
        Me.SaveBarButtonItem.Caption = "Grabar"
        Me.SaveBarButtonItem.Id = 41
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.DeleteDocumentBarButtonItem.Caption = "Borrar"
        Me.DeleteDocumentBarButtonItem.Id = 42
        Me.DeleteDocumentBarButtonItem.Name = "DeleteDocumentBarButtonItem"
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.DeleteDocumentBarButtonItem)
        Me.AdvancedSearchBarButtonItem.Caption = "Búsqueda avanzada"
        Me.AdvancedSearchBarButtonItem.Id = 43
        Me.AdvancedSearchBarButtonItem.Name = "AdvancedSearchBarButtonItem"
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.AdvancedSearchBarButtonItem)
        Me.NavigateRowsBarButtonItem.Caption = "Navegar"
        Me.NavigateRowsBarButtonItem.Id = 44
        Me.NavigateRowsBarButtonItem.Name = "NavigateRowsBarButtonItem"
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.NavigateRowsBarButtonItem)
        Me.ImportDocumentBarButtonItem.Caption = "Importar documento"
        Me.ImportDocumentBarButtonItem.Id = 45
        Me.ImportDocumentBarButtonItem.Name = "ImportDocumentBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ImportDocumentBarButtonItem)
        Me.ExportDocumentBarButtonItem.Caption = "Exportar documento"
        Me.ExportDocumentBarButtonItem.Id = 46
        Me.ExportDocumentBarButtonItem.Name = "ExportDocumentBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ExportDocumentBarButtonItem)
        Me.ExportDetailToExcelBarButtonItem.Caption = "Detalle a Excel"
        Me.ExportDetailToExcelBarButtonItem.Id = 47
        Me.ExportDetailToExcelBarButtonItem.Name = "ExportDetailToExcelBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ExportDetailToExcelBarButtonItem)
        Me.ImportDetailFromExcelBarButtonItem.Caption = "Detalle desde Excel"
        Me.ImportDetailFromExcelBarButtonItem.Id = 48
        Me.ImportDetailFromExcelBarButtonItem.Name = "ImportDetailFromExcelBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ImportDetailFromExcelBarButtonItem)
        Me.NotesBarButtonItem.Caption = "Notas"
        Me.NotesBarButtonItem.Id = 49
        Me.NotesBarButtonItem.Name = "NotesBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.NotesBarButtonItem)
        Me.ReportsBarButtonItem.Caption = "Reportes"
        Me.ReportsBarButtonItem.Id = 50
        Me.ReportsBarButtonItem.Name = "ReportsBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.ReportsBarButtonItem)
        Me.OptionalProcessBarButtonItem.Caption = "Procesos"
        Me.OptionalProcessBarButtonItem.Id = 51
        Me.OptionalProcessBarButtonItem.Name = "OptionalProcessBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.OptionalProcessBarButtonItem)
        Me.TaskListsBarButtonItem.Caption = "Listas de tareas"
        Me.TaskListsBarButtonItem.Id = 52
        Me.TaskListsBarButtonItem.Name = "TaskListsBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.TaskListsBarButtonItem)
        Me.FormulationsBarButtonItem.Caption = "Formulaciones"
        Me.FormulationsBarButtonItem.Id = 53
        Me.FormulationsBarButtonItem.Name = "FormulationsBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.FormulationsBarButtonItem)
        Me.SignDocBarButtonItem.Caption = "Firmar"
        Me.SignDocBarButtonItem.Id = 54
        Me.SignDocBarButtonItem.Name = "SignDocBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.SignDocBarButtonItem)
        Me.KeyHelpBarButtonItem.Caption = "Teclas"
        Me.KeyHelpBarButtonItem.Id = 55
        Me.KeyHelpBarButtonItem.Name = "KeyHelpBarButtonItem"
        Me.OtherOptionsRibbonPageGroup.ItemLinks.Add(Me.KeyHelpBarButtonItem)
        '
        'Work area: header fields above, detail grid and totals below
        '
        Me.dgvSummatories.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvSummatories.Height = 46
        Me.dgvSummatories.Name = "dgvSummatories"
        Me.dgvSummatories.AllowUserToAddRows = False
        Me.dgvSummatories.ReadOnly = True
        Me.dgvDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDetail.Name = "dgvDetail"
        Me.pnlDetail.Controls.Add(Me.dgvDetail)
        Me.pnlDetail.Controls.Add(Me.dgvSummatories)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlEncabezado.AutoScroll = True
        Me.pnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezado.Height = 260
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.WorkAreaXtraScrollableControl.Controls.Add(Me.pnlDetail)
        Me.WorkAreaXtraScrollableControl.Controls.Add(Me.pnlEncabezado)
        Me.WorkAreaXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkAreaXtraScrollableControl.Name = "WorkAreaXtraScrollableControl"
        '
        'Document number bar
        '
        Me.lblNumDoc.AutoSize = True
        Me.lblNumDoc.Location = New System.Drawing.Point(8, 11)
        Me.lblNumDoc.Name = "lblNumDoc"
        Me.lblNumDoc.Text = "Documento:"
        Me.txtNumDoc.Location = New System.Drawing.Point(90, 8)
        Me.txtNumDoc.Name = "txtNumDoc"
        Me.txtNumDoc.Size = New System.Drawing.Size(120, 20)
        Me.txtNumDoc.TabIndex = 0
        Me.picEdit.Location = New System.Drawing.Point(216, 8)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(20, 20)
        Me.picEdit.Visible = False
        Me.lblDocumentInformation.AutoSize = True
        Me.lblDocumentInformation.Location = New System.Drawing.Point(244, 11)
        Me.lblDocumentInformation.Name = "lblDocumentInformation"
        Me.PanelControl1.Controls.Add(Me.lblNumDoc)
        Me.PanelControl1.Controls.Add(Me.txtNumDoc)
        Me.PanelControl1.Controls.Add(Me.picEdit)
        Me.PanelControl1.Controls.Add(Me.lblDocumentInformation)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Height = 36
        Me.PanelControl1.Name = "PanelControl1"
        Me.XtraMinetraToolBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.XtraMinetraToolBar2.Name = "XtraMinetraToolBar2"
        ' Added fill first: docking takes the later-added Top controls first.
        Me.ClientPanel.Controls.Add(Me.WorkAreaXtraScrollableControl)
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Controls.Add(Me.XtraMinetraToolBar2)
        '
        'xEBC110014
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.KeyPreview = True
        Me.Name = "xEBC110014"
        Me.Text = "Captura"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private components As System.ComponentModel.IContainer
End Class
End Namespace
