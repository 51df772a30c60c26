Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD100010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD100010))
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
        Me.SelectTemplateXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectTemplateXtraUserControl()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.NewTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TemplateAdministratorRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.TemplateAdministratorRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopyTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ViewCapturaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CapturaTabularBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TablesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewTemplateBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.CopyTemplateBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.ViewCapturaBarButtonItem, Me.CapturaTabularBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 18
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TemplateAdministratorRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SelectTemplateXtraUserControl1)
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
        'SelectTemplateXtraUserControl1
        '
        Me.SelectTemplateXtraUserControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SelectTemplateXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectTemplateXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.SelectTemplateXtraUserControl1.Name = "SelectTemplateXtraUserControl1"
        Me.SelectTemplateXtraUserControl1.OriginalDatatable = Nothing
        Me.SelectTemplateXtraUserControl1.Size = New System.Drawing.Size(782, 404)
        Me.SelectTemplateXtraUserControl1.TabIndex = 0
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Copy.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Documents Add.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Documents Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Documents Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Window.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Table.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Table Add.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Documents Search.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Search.png")
        '
        'NewTemplateBarButtonItem
        '
        Me.NewTemplateBarButtonItem.Caption = "Nueva"
        Me.NewTemplateBarButtonItem.Id = 8
        Me.NewTemplateBarButtonItem.LargeImageIndex = 1
        Me.NewTemplateBarButtonItem.Name = "NewTemplateBarButtonItem"
        ToolTipTitleItem1.Text = "Nueva"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Este botón abre el formulario que permite crear una nueva plantilla"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "DemoSoft"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.NewTemplateBarButtonItem.SuperTip = SuperToolTip1
        '
        'TemplateAdministratorRibbonPage
        '
        Me.TemplateAdministratorRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TemplateAdministratorRibbonPageGroup, Me.RibbonPageGroup1, Me.ToolsRibbonPageGroup})
        Me.TemplateAdministratorRibbonPage.Name = "TemplateAdministratorRibbonPage"
        Me.TemplateAdministratorRibbonPage.Text = "Administración de Plantillas"
        '
        'TemplateAdministratorRibbonPageGroup
        '
        Me.TemplateAdministratorRibbonPageGroup.ItemLinks.Add(Me.NewTemplateBarButtonItem)
        Me.TemplateAdministratorRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.TemplateAdministratorRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.TemplateAdministratorRibbonPageGroup.ItemLinks.Add(Me.CopyTemplateBarButtonItem)
        Me.TemplateAdministratorRibbonPageGroup.Name = "TemplateAdministratorRibbonPageGroup"
        Me.TemplateAdministratorRibbonPageGroup.Text = "Administración de Plantillas"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 3
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Con este botón abre el formulario que le permite editar la plantilla que está se" &
    "leccionada en este momento."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "DemoSoft"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Borra la plantilla seleccionada actualmente"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "DemoSoft"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'CopyTemplateBarButtonItem
        '
        Me.CopyTemplateBarButtonItem.Caption = "Copiar"
        Me.CopyTemplateBarButtonItem.Id = 11
        Me.CopyTemplateBarButtonItem.LargeImageIndex = 0
        Me.CopyTemplateBarButtonItem.Name = "CopyTemplateBarButtonItem"
        ToolTipTitleItem7.Text = "Copiar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Le permite copiar la plantilla que está seleccionada actualmente."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "DemoSoft"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.CopyTemplateBarButtonItem.SuperTip = SuperToolTip4
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Otras Herramientas"
        '
        'ViewCapturaBarButtonItem
        '
        Me.ViewCapturaBarButtonItem.Caption = "Ver Captura"
        Me.ViewCapturaBarButtonItem.Id = 14
        Me.ViewCapturaBarButtonItem.LargeImageIndex = 6
        Me.ViewCapturaBarButtonItem.Name = "ViewCapturaBarButtonItem"
        ToolTipTitleItem9.Text = "Ver Captura"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Ejecuta la pantalla de captura relacionada a esta plantilla."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "DemoSoft"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ViewCapturaBarButtonItem.SuperTip = SuperToolTip5
        '
        'CapturaTabularBarButtonItem
        '
        Me.CapturaTabularBarButtonItem.Caption = "Captura de Tabla"
        Me.CapturaTabularBarButtonItem.Id = 15
        Me.CapturaTabularBarButtonItem.LargeImageIndex = 8
        Me.CapturaTabularBarButtonItem.Name = "CapturaTabularBarButtonItem"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 12
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 11
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem11.Text = "Vista Preliminar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Abre una pantalla donde se puede ver la vista previa a la impresión"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "DemoSoft"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip6
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 13
        Me.ExportExcelBarButtonItem.LargeImageIndex = 10
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem13.Text = "Exportar a Excel"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Abre un formulario que le preguntará la ruta y el nombre del archivo de excel. S" &
    "e exportan los datos que se muestran actualmente."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "DemoSoft"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip7
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Busqueda"
        Me.SearchBarButtonItem.Id = 16
        Me.SearchBarButtonItem.LargeImageIndex = 12
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem15.Text = "Busqueda"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Activa el panel de búsqueda de plantillas"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "DemoSoft"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip8
        '
        'TablesBarButtonItem
        '
        Me.TablesBarButtonItem.Caption = "Captura de Tabla"
        Me.TablesBarButtonItem.Id = 9
        Me.TablesBarButtonItem.LargeImageIndex = 4
        Me.TablesBarButtonItem.Name = "TablesBarButtonItem"
        ToolTipTitleItem17.Text = "Captura de Tabla"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Con esta opción se hacen capturas a través de excel de uno o varios documentos. D" &
    "ebe seleccionar primero el book y posteriormente presionar este boton."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "DemoSoft"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.TablesBarButtonItem.SuperTip = SuperToolTip9
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ViewCapturaBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CapturaTabularBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'xEBD100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD100010"
        Me.Text = "Administración de Plantillas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SelectTemplateXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.SelectTemplateXtraUserControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents NewTemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TemplateAdministratorRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TemplateAdministratorRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyTemplateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ViewCapturaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CapturaTabularBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TablesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
