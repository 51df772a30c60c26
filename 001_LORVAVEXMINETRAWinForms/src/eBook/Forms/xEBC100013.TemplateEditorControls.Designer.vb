Namespace eBook.Forms
Partial Class xEBC100013

    Friend WithEvents SplitHorizontal As System.Windows.Forms.Splitter
    Friend WithEvents pnlDetalle As System.Windows.Forms.Panel
    Friend WithEvents dgDetalle As ECsoft.Windows.Forms.DataGridEx
    Friend WithEvents lsvCampos As System.Windows.Forms.ListView
    Friend WithEvents Campo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sección As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbcEncabezado As System.Windows.Forms.TabControl
    Friend WithEvents tbpPrincipal As System.Windows.Forms.TabPage
    Friend WithEvents ContextPanelEnca As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuTabOrder As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFormulaciones As System.Windows.Forms.MenuItem
    Friend WithEvents SplitLeft As System.Windows.Forms.Splitter
    Friend WithEvents pnlTools As System.Windows.Forms.Panel
    Friend WithEvents btnPlantilla As System.Windows.Forms.Button
    Friend WithEvents btnOcultos As System.Windows.Forms.Button
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents toolCompControls As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblEstatus As System.Windows.Forms.Label
    Friend WithEvents pgrbar As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolBarCampos As System.Windows.Forms.ToolBar
    Friend WithEvents tbbclave As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtexto As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbfecha As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbnumero As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbFile As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents lbltipodoc As System.Windows.Forms.Label
    Friend WithEvents txtdescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lbldescripcion As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents lstCamposReservados As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents NewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CopyBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BooksBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TabPagesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TemplateConfigurationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents TemplateConfigurationRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LabelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbbCheckBox As System.Windows.Forms.ToolBarButton
    Friend WithEvents OcultosMenuItem As System.Windows.Forms.MenuItem
End Class
'END NAMESPACE
End Namespace
