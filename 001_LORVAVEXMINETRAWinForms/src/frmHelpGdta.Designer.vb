<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpGdta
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelpGdta))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txbNumReferencia = New System.Windows.Forms.TextBox()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.AnioProcesoTextBox = New System.Windows.Forms.TextBox()
        Me.MesProcesoTextBox = New System.Windows.Forms.TextBox()
        Me.TipoComprobanteTextBox = New System.Windows.Forms.TextBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TipoComprobanteLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MesProcesoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AnioProcesoLayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnBuscarXML = New DevExpress.XtraBars.BarButtonItem()
        Me.btnBuscarXgrupo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCrearGrupo = New DevExpress.XtraBars.BarButtonItem()
        Me.btnDesadjuntarXML = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoComprobanteLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MesProcesoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnioProcesoLayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnBuscarXML, Me.btnBuscarXgrupo, Me.btnDesadjuntarXML, Me.btnCrearGrupo})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 29
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(556, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(556, 153)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Controls.Add(Me.txbNumReferencia)
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(556, 153)
        Me.PanelControl1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Num Referencia:"
        '
        'txbNumReferencia
        '
        Me.txbNumReferencia.Location = New System.Drawing.Point(129, 105)
        Me.txbNumReferencia.Name = "txbNumReferencia"
        Me.txbNumReferencia.Size = New System.Drawing.Size(100, 21)
        Me.txbNumReferencia.TabIndex = 1
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.AnioProcesoTextBox)
        Me.LayoutControl1.Controls.Add(Me.MesProcesoTextBox)
        Me.LayoutControl1.Controls.Add(Me.TipoComprobanteTextBox)
        Me.LayoutControl1.Location = New System.Drawing.Point(5, 5)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(480, 100)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Location = New System.Drawing.Point(228, 60)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(234, 13)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "(C) Clientes  (P) Proveedores  (R) Recibos"
        '
        'AnioProcesoTextBox
        '
        Me.AnioProcesoTextBox.Location = New System.Drawing.Point(124, 36)
        Me.AnioProcesoTextBox.Name = "AnioProcesoTextBox"
        Me.AnioProcesoTextBox.Size = New System.Drawing.Size(344, 20)
        Me.AnioProcesoTextBox.TabIndex = 15
        '
        'MesProcesoTextBox
        '
        Me.MesProcesoTextBox.Location = New System.Drawing.Point(124, 12)
        Me.MesProcesoTextBox.Name = "MesProcesoTextBox"
        Me.MesProcesoTextBox.Size = New System.Drawing.Size(344, 20)
        Me.MesProcesoTextBox.TabIndex = 14
        '
        'TipoComprobanteTextBox
        '
        Me.TipoComprobanteTextBox.Location = New System.Drawing.Point(124, 60)
        Me.TipoComprobanteTextBox.MaximumSize = New System.Drawing.Size(100, 20)
        Me.TipoComprobanteTextBox.Name = "TipoComprobanteTextBox"
        Me.TipoComprobanteTextBox.Size = New System.Drawing.Size(100, 20)
        Me.TipoComprobanteTextBox.TabIndex = 16
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TipoComprobanteLayoutControlItem, Me.MesProcesoLayoutControlItem, Me.AnioProcesoLayoutControlItem2, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(480, 100)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TipoComprobanteLayoutControlItem
        '
        Me.TipoComprobanteLayoutControlItem.Control = Me.TipoComprobanteTextBox
        Me.TipoComprobanteLayoutControlItem.CustomizationFormText = "Cve. Búsqueda 1 :"
        Me.TipoComprobanteLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.TipoComprobanteLayoutControlItem.Name = "TipoComprobanteLayoutControlItem"
        Me.TipoComprobanteLayoutControlItem.Size = New System.Drawing.Size(216, 32)
        Me.TipoComprobanteLayoutControlItem.Text = "Tipo de Comprobante :"
        Me.TipoComprobanteLayoutControlItem.TextSize = New System.Drawing.Size(110, 13)
        '
        'MesProcesoLayoutControlItem
        '
        Me.MesProcesoLayoutControlItem.Control = Me.MesProcesoTextBox
        Me.MesProcesoLayoutControlItem.CustomizationFormText = "Número de Proceso :"
        Me.MesProcesoLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.MesProcesoLayoutControlItem.Name = "MesProcesoLayoutControlItem"
        Me.MesProcesoLayoutControlItem.Size = New System.Drawing.Size(460, 24)
        Me.MesProcesoLayoutControlItem.Text = "Mes Periodo :"
        Me.MesProcesoLayoutControlItem.TextSize = New System.Drawing.Size(110, 13)
        '
        'AnioProcesoLayoutControlItem2
        '
        Me.AnioProcesoLayoutControlItem2.Control = Me.AnioProcesoTextBox
        Me.AnioProcesoLayoutControlItem2.CustomizationFormText = "Nombre de Proceso :"
        Me.AnioProcesoLayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.AnioProcesoLayoutControlItem2.Name = "AnioProcesoLayoutControlItem2"
        Me.AnioProcesoLayoutControlItem2.Size = New System.Drawing.Size(460, 24)
        Me.AnioProcesoLayoutControlItem2.Text = "Anio Periodo :"
        Me.AnioProcesoLayoutControlItem2.TextSize = New System.Drawing.Size(110, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.LabelControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(216, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(244, 32)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup3})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnBuscarXML)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnBuscarXgrupo)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnCrearGrupo)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.btnDesadjuntarXML)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Opciones"
        '
        'btnBuscarXML
        '
        Me.btnBuscarXML.Caption = "Buscar XML"
        Me.btnBuscarXML.Id = 22
        Me.btnBuscarXML.LargeImageIndex = 5
        Me.btnBuscarXML.Name = "btnBuscarXML"
        ToolTipTitleItem1.Text = "Zalrevik" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Buscar XML Zalrevik"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.btnBuscarXML.SuperTip = SuperToolTip1
        '
        'btnBuscarXgrupo
        '
        Me.btnBuscarXgrupo.Caption = "Buscar Grupos de XMLs"
        Me.btnBuscarXgrupo.Id = 26
        Me.btnBuscarXgrupo.LargeImageIndex = 1
        Me.btnBuscarXgrupo.Name = "btnBuscarXgrupo"
        '
        'btnCrearGrupo
        '
        Me.btnCrearGrupo.Caption = "Crear Grupos de XMLs"
        Me.btnCrearGrupo.Id = 28
        Me.btnCrearGrupo.LargeImageIndex = 0
        Me.btnCrearGrupo.Name = "btnCrearGrupo"
        '
        'btnDesadjuntarXML
        '
        Me.btnDesadjuntarXML.Caption = "Desmarcar XML"
        Me.btnDesadjuntarXML.Id = 27
        Me.btnDesadjuntarXML.LargeImageIndex = 7
        Me.btnDesadjuntarXML.Name = "btnDesadjuntarXML"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Document 2 Information 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Document 2 Search.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Documents Configuration.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Document 2 Information.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "File Documents Restricted.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "File Documents Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Save 2 Check.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Clipboard Delete.png")
        '
        'frmHelpGdta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(556, 315)
        Me.Name = "frmHelpGdta"
        Me.Text = "frmBusquedaZalrevik"
        Me.UrlDocumentation = "http://docs.example/Extranet/FindDocumentation.aspx?MN=Minetra&FN=eBookGeneralRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoComprobanteLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MesProcesoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnioProcesoLayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents btnBuscarXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TipoComprobanteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TipoComprobanteLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AnioProcesoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MesProcesoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MesProcesoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AnioProcesoLayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnBuscarXgrupo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnDesadjuntarXML As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnCrearGrupo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbNumReferencia As System.Windows.Forms.TextBox
End Class
