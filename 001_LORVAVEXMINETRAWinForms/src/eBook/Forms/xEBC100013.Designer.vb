Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils

Namespace eBook.Forms
Partial Class xEBC100013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    ' The container of the components InitializeComponent creates (not declared in the sources).
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC100013))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SplitHorizontal = New System.Windows.Forms.Splitter()
        Me.Sección = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextPanelEnca = New System.Windows.Forms.ContextMenu()
        Me.mnuTabOrder = New System.Windows.Forms.MenuItem()
        Me.mnuFormulaciones = New System.Windows.Forms.MenuItem()
        Me.OcultosMenuItem = New System.Windows.Forms.MenuItem()
        Me.Campo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlDetalle = New System.Windows.Forms.Panel()
        Me.dgDetalle = New ECsoft.Windows.Forms.DataGridEx()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.lstCamposReservados = New System.Windows.Forms.ListBox()
        Me.btnPlantilla = New System.Windows.Forms.Button()
        Me.btnOcultos = New System.Windows.Forms.Button()
        Me.lsvCampos = New System.Windows.Forms.ListView()
        Me.tbcEncabezado = New System.Windows.Forms.TabControl()
        Me.tbpPrincipal = New System.Windows.Forms.TabPage()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitLeft = New System.Windows.Forms.Splitter()
        Me.pnlTools = New System.Windows.Forms.Panel()
        Me.tbbnumero = New System.Windows.Forms.ToolBarButton()
        Me.tbbfecha = New System.Windows.Forms.ToolBarButton()
        Me.tbbFile = New System.Windows.Forms.ToolBarButton()
        Me.toolCompControls = New System.Windows.Forms.ToolStrip()
        Me.LabelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.tsbGrid = New System.Windows.Forms.ToolStripButton()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.tbbtexto = New System.Windows.Forms.ToolBarButton()
        Me.tbbclave = New System.Windows.Forms.ToolBarButton()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.lbltipodoc = New System.Windows.Forms.Label()
        Me.txtdescripcion = New System.Windows.Forms.TextBox()
        Me.lbldescripcion = New System.Windows.Forms.Label()
        Me.pgrbar = New System.Windows.Forms.ProgressBar()
        Me.ToolBarCampos = New System.Windows.Forms.ToolBar()
        Me.tbbCheckBox = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.TemplateConfigurationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.TemplateConfigurationRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CopyBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BooksBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TabPagesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetalle.SuspendLayout()
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcEncabezado.SuspendLayout()
        Me.pnlTools.SuspendLayout()
        Me.toolCompControls.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewBarButtonItem, Me.SaveBarButtonItem, Me.SearchBarButtonItem, Me.CopyBarButtonItem, Me.DeleteBarButtonItem, Me.BooksBarButtonItem, Me.TabPagesBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TemplateConfigurationRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(814, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitHorizontal)
        Me.ClientPanel.Controls.Add(Me.pnlDetalle)
        Me.ClientPanel.Controls.Add(Me.tbcEncabezado)
        Me.ClientPanel.Controls.Add(Me.SplitLeft)
        Me.ClientPanel.Controls.Add(Me.lsvCampos)
        Me.ClientPanel.Controls.Add(Me.pnlTools)
        Me.ClientPanel.Controls.Add(Me.pnlHeader)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(814, 512)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SplitHorizontal
        '
        Me.SplitHorizontal.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.SplitHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitHorizontal.Location = New System.Drawing.Point(222, 314)
        Me.SplitHorizontal.Name = "SplitHorizontal"
        Me.SplitHorizontal.Size = New System.Drawing.Size(592, 3)
        Me.SplitHorizontal.TabIndex = 52
        Me.SplitHorizontal.TabStop = False
        '
        'Sección
        '
        Me.Sección.Text = "E/D"
        Me.Sección.Width = 39
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "")
        Me.ImageList3.Images.SetKeyName(1, "")
        Me.ImageList3.Images.SetKeyName(2, "")
        Me.ImageList3.Images.SetKeyName(3, "")
        Me.ImageList3.Images.SetKeyName(4, "")
        Me.ImageList3.Images.SetKeyName(5, "1399436019_checked_checkbox.png")
        '
        'ContextPanelEnca
        '
        Me.ContextPanelEnca.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTabOrder, Me.mnuFormulaciones, Me.OcultosMenuItem})
        '
        'mnuTabOrder
        '
        Me.mnuTabOrder.Index = 0
        Me.mnuTabOrder.Text = "Ver Orden de Captura"
        '
        'mnuFormulaciones
        '
        Me.mnuFormulaciones.Index = 1
        Me.mnuFormulaciones.Text = "Ver Formulaciones"
        '
        'OcultosMenuItem
        '
        Me.OcultosMenuItem.Index = 2
        Me.OcultosMenuItem.Text = "Ver Campos Ocultos"
        '
        'Campo
        '
        Me.Campo.Text = "Campo"
        Me.Campo.Width = 143
        '
        'pnlDetalle
        '
        Me.pnlDetalle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDetalle.Controls.Add(Me.dgDetalle)
        Me.pnlDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetalle.Location = New System.Drawing.Point(222, 314)
        Me.pnlDetalle.Name = "pnlDetalle"
        Me.pnlDetalle.Size = New System.Drawing.Size(592, 198)
        Me.pnlDetalle.TabIndex = 53
        '
        'dgDetalle
        '
        Me.dgDetalle.AllowDrop = True
        Me.dgDetalle.AllowSorting = False
        Me.dgDetalle.AllowUserToOrderColumns = True
        Me.dgDetalle.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.dgDetalle.BackColor = System.Drawing.Color.GhostWhite
        Me.dgDetalle.BackgroundColor = System.Drawing.Color.White
        Me.dgDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDetalle.CaptionBackColor = System.Drawing.Color.DarkSlateBlue
        Me.dgDetalle.CaptionForeColor = System.Drawing.Color.White
        Me.dgDetalle.CaptionText = "Detalle"
        Me.dgDetalle.DataMember = ""
        Me.dgDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDetalle.FlatMode = True
        Me.dgDetalle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dgDetalle.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgDetalle.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.dgDetalle.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgDetalle.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgDetalle.HeaderForeColor = System.Drawing.Color.Lavender
        Me.dgDetalle.LinkColor = System.Drawing.Color.Teal
        Me.dgDetalle.Location = New System.Drawing.Point(0, 0)
        Me.dgDetalle.Name = "dgDetalle"
        Me.dgDetalle.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.dgDetalle.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgDetalle.ReadOnly = True
        Me.dgDetalle.SelectionBackColor = System.Drawing.Color.Teal
        Me.dgDetalle.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.dgDetalle.Size = New System.Drawing.Size(590, 196)
        Me.dgDetalle.TabIndex = 0
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "")
        Me.ImageList2.Images.SetKeyName(1, "")
        Me.ImageList2.Images.SetKeyName(2, "")
        Me.ImageList2.Images.SetKeyName(3, "")
        Me.ImageList2.Images.SetKeyName(4, "")
        Me.ImageList2.Images.SetKeyName(5, "")
        Me.ImageList2.Images.SetKeyName(6, "")
        Me.ImageList2.Images.SetKeyName(7, "")
        Me.ImageList2.Images.SetKeyName(8, "")
        '
        'btncancelar
        '
        Me.btncancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancelar.Location = New System.Drawing.Point(143, 9)
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Size = New System.Drawing.Size(72, 24)
        Me.btncancelar.TabIndex = 3
        Me.btncancelar.Text = "Cancelar"
        '
        'lstCamposReservados
        '
        Me.lstCamposReservados.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
        Me.lstCamposReservados.Location = New System.Drawing.Point(638, 16)
        Me.lstCamposReservados.Name = "lstCamposReservados"
        Me.lstCamposReservados.Size = New System.Drawing.Size(56, 17)
        Me.lstCamposReservados.TabIndex = 48
        Me.lstCamposReservados.Visible = False
        '
        'btnPlantilla
        '
        Me.btnPlantilla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlantilla.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlantilla.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPlantilla.Location = New System.Drawing.Point(0, 152)
        Me.btnPlantilla.Name = "btnPlantilla"
        Me.btnPlantilla.Size = New System.Drawing.Size(24, 152)
        Me.btnPlantilla.TabIndex = 4
        Me.btnPlantilla.Text = "PLANT I LLA"
        '
        'btnOcultos
        '
        Me.btnOcultos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOcultos.Font = New System.Drawing.Font("Arial Black", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOcultos.Image = CType(resources.GetObject("btnOcultos.Image"), System.Drawing.Image)
        Me.btnOcultos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOcultos.Location = New System.Drawing.Point(0, 0)
        Me.btnOcultos.Name = "btnOcultos"
        Me.btnOcultos.Size = New System.Drawing.Size(24, 152)
        Me.btnOcultos.TabIndex = 5
        Me.btnOcultos.Text = "   OCULTOS"
        '
        'lsvCampos
        '
        Me.lsvCampos.CheckBoxes = True
        Me.lsvCampos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Campo, Me.Sección})
        Me.lsvCampos.Dock = System.Windows.Forms.DockStyle.Left
        Me.lsvCampos.FullRowSelect = True
        Me.lsvCampos.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvCampos.HoverSelection = True
        Me.lsvCampos.Location = New System.Drawing.Point(24, 58)
        Me.lsvCampos.MultiSelect = False
        Me.lsvCampos.Name = "lsvCampos"
        Me.lsvCampos.Size = New System.Drawing.Size(192, 454)
        Me.lsvCampos.SmallImageList = Me.ImageList3
        Me.lsvCampos.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.lsvCampos, "Seleccione el campo deseado de la plantilla y arrastrelo a al área de trabajo de " &
        "la vista.")
        Me.lsvCampos.UseCompatibleStateImageBehavior = False
        Me.lsvCampos.View = System.Windows.Forms.View.Details
        Me.lsvCampos.Visible = False
        '
        'tbcEncabezado
        '
        Me.tbcEncabezado.AllowDrop = True
        Me.tbcEncabezado.Controls.Add(Me.tbpPrincipal)
        Me.tbcEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbcEncabezado.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcEncabezado.Location = New System.Drawing.Point(222, 58)
        Me.tbcEncabezado.Name = "tbcEncabezado"
        Me.tbcEncabezado.SelectedIndex = 0
        Me.tbcEncabezado.ShowToolTips = True
        Me.tbcEncabezado.Size = New System.Drawing.Size(592, 256)
        Me.tbcEncabezado.TabIndex = 56
        '
        'tbpPrincipal
        '
        Me.tbpPrincipal.AllowDrop = True
        Me.tbpPrincipal.AutoScroll = True
        Me.tbpPrincipal.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.tbpPrincipal.ContextMenu = Me.ContextPanelEnca
        Me.tbpPrincipal.Location = New System.Drawing.Point(4, 23)
        Me.tbpPrincipal.Name = "tbpPrincipal"
        Me.tbpPrincipal.Size = New System.Drawing.Size(584, 229)
        Me.tbpPrincipal.TabIndex = 0
        Me.tbpPrincipal.Text = "Principal"
        Me.tbpPrincipal.ToolTipText = "Pestaña principal para encabezado"
        '
        'SplitLeft
        '
        Me.SplitLeft.BackColor = System.Drawing.SystemColors.Control
        Me.SplitLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitLeft.Location = New System.Drawing.Point(216, 58)
        Me.SplitLeft.Name = "SplitLeft"
        Me.SplitLeft.Size = New System.Drawing.Size(6, 454)
        Me.SplitLeft.TabIndex = 55
        Me.SplitLeft.TabStop = False
        '
        'pnlTools
        '
        Me.pnlTools.Controls.Add(Me.btnPlantilla)
        Me.pnlTools.Controls.Add(Me.btnOcultos)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTools.Location = New System.Drawing.Point(0, 58)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(24, 454)
        Me.pnlTools.TabIndex = 50
        '
        'tbbnumero
        '
        Me.tbbnumero.ImageIndex = 3
        Me.tbbnumero.Name = "tbbnumero"
        Me.tbbnumero.Text = "Número"
        Me.tbbnumero.ToolTipText = "Campo tipo número"
        '
        'tbbfecha
        '
        Me.tbbfecha.ImageIndex = 2
        Me.tbbfecha.Name = "tbbfecha"
        Me.tbbfecha.Text = "Fecha"
        Me.tbbfecha.ToolTipText = "Campo tipo fecha"
        '
        'tbbFile
        '
        Me.tbbFile.ImageIndex = 4
        Me.tbbFile.Name = "tbbFile"
        Me.tbbFile.Text = "Archivo"
        Me.tbbFile.ToolTipText = "Agrega un campo que puede almacenar archivos"
        '
        'toolCompControls
        '
        Me.toolCompControls.Dock = System.Windows.Forms.DockStyle.None
        Me.toolCompControls.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolCompControls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LabelToolStripButton, Me.tsbGrid})
        Me.toolCompControls.Location = New System.Drawing.Point(282, 1)
        Me.toolCompControls.Name = "toolCompControls"
        Me.toolCompControls.Size = New System.Drawing.Size(123, 54)
        Me.toolCompControls.TabIndex = 49
        Me.toolCompControls.Text = "toolCompControls"
        '
        'LabelToolStripButton
        '
        Me.LabelToolStripButton.Image = CType(resources.GetObject("LabelToolStripButton.Image"), System.Drawing.Image)
        Me.LabelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.LabelToolStripButton.Name = "LabelToolStripButton"
        Me.LabelToolStripButton.Size = New System.Drawing.Size(54, 51)
        Me.LabelToolStripButton.Text = "Etiqueta"
        Me.LabelToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbGrid
        '
        Me.tsbGrid.Image = CType(resources.GetObject("tsbGrid.Image"), System.Drawing.Image)
        Me.tsbGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGrid.Name = "tsbGrid"
        Me.tsbGrid.Size = New System.Drawing.Size(57, 51)
        Me.tsbGrid.Text = "DataGrid"
        Me.tsbGrid.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblEstatus
        '
        Me.lblEstatus.AutoSize = True
        Me.lblEstatus.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatus.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblEstatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEstatus.Location = New System.Drawing.Point(662, 22)
        Me.lblEstatus.Name = "lblEstatus"
        Me.lblEstatus.Size = New System.Drawing.Size(244, 18)
        Me.lblEstatus.TabIndex = 4
        Me.lblEstatus.Text = "Espere un momento por favor..."
        Me.lblEstatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEstatus.Visible = False
        '
        'tbbtexto
        '
        Me.tbbtexto.ImageIndex = 1
        Me.tbbtexto.Name = "tbbtexto"
        Me.tbbtexto.Text = "Texto"
        Me.tbbtexto.ToolTipText = "Campo tipo texto"
        '
        'tbbclave
        '
        Me.tbbclave.ImageIndex = 0
        Me.tbbclave.Name = "tbbclave"
        Me.tbbclave.Text = "Clave"
        Me.tbbclave.ToolTipText = "Campo tipo clave"
        '
        'pnlHeader
        '
        Me.pnlHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHeader.Controls.Add(Me.txttipodoc)
        Me.pnlHeader.Controls.Add(Me.toolCompControls)
        Me.pnlHeader.Controls.Add(Me.lbltipodoc)
        Me.pnlHeader.Controls.Add(Me.txtdescripcion)
        Me.pnlHeader.Controls.Add(Me.lblEstatus)
        Me.pnlHeader.Controls.Add(Me.lbldescripcion)
        Me.pnlHeader.Controls.Add(Me.pgrbar)
        Me.pnlHeader.Controls.Add(Me.ToolBarCampos)
        Me.pnlHeader.Controls.Add(Me.btncancelar)
        Me.pnlHeader.Controls.Add(Me.lstCamposReservados)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(814, 58)
        Me.pnlHeader.TabIndex = 51
        '
        'txttipodoc
        '
        Me.txttipodoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttipodoc.Location = New System.Drawing.Point(403, 25)
        Me.txttipodoc.MaxLength = 3
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.Size = New System.Drawing.Size(78, 21)
        Me.txttipodoc.TabIndex = 1
        '
        'lbltipodoc
        '
        Me.lbltipodoc.Location = New System.Drawing.Point(403, 9)
        Me.lbltipodoc.Name = "lbltipodoc"
        Me.lbltipodoc.Size = New System.Drawing.Size(88, 16)
        Me.lbltipodoc.TabIndex = 2
        Me.lbltipodoc.Text = "Núm. Plantilla"
        '
        'txtdescripcion
        '
        Me.txtdescripcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdescripcion.Location = New System.Drawing.Point(491, 25)
        Me.txtdescripcion.MaxLength = 20
        Me.txtdescripcion.Name = "txtdescripcion"
        Me.txtdescripcion.Size = New System.Drawing.Size(160, 21)
        Me.txtdescripcion.TabIndex = 2
        '
        'lbldescripcion
        '
        Me.lbldescripcion.Location = New System.Drawing.Point(491, 9)
        Me.lbldescripcion.Name = "lbldescripcion"
        Me.lbldescripcion.Size = New System.Drawing.Size(80, 16)
        Me.lbldescripcion.TabIndex = 3
        Me.lbldescripcion.Text = "Descripción"
        '
        'pgrbar
        '
        Me.pgrbar.Location = New System.Drawing.Point(663, 3)
        Me.pgrbar.Name = "pgrbar"
        Me.pgrbar.Size = New System.Drawing.Size(248, 16)
        Me.pgrbar.TabIndex = 2
        '
        'ToolBarCampos
        '
        Me.ToolBarCampos.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBarCampos.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbclave, Me.tbbtexto, Me.tbbfecha, Me.tbbnumero, Me.tbbFile, Me.tbbCheckBox})
        Me.ToolBarCampos.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBarCampos.DropDownArrows = True
        Me.ToolBarCampos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBarCampos.ImageList = Me.ImageList1
        Me.ToolBarCampos.Location = New System.Drawing.Point(0, -1)
        Me.ToolBarCampos.Name = "ToolBarCampos"
        Me.ToolBarCampos.ShowToolTips = True
        Me.ToolBarCampos.Size = New System.Drawing.Size(290, 59)
        Me.ToolBarCampos.TabIndex = 1
        '
        'tbbCheckBox
        '
        Me.tbbCheckBox.ImageIndex = 5
        Me.tbbCheckBox.Name = "tbbCheckBox"
        Me.tbbCheckBox.Text = "SI/NO"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "File Sharing.png")
        Me.ImageList1.Images.SetKeyName(5, "1399436019_checked_checkbox.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Document 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Copy.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Document 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Document 2 Search.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1370044264_tab.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Books.png")
        '
        'TemplateConfigurationRibbonPage
        '
        Me.TemplateConfigurationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TemplateConfigurationRibbonPageGroup})
        Me.TemplateConfigurationRibbonPage.Name = "TemplateConfigurationRibbonPage"
        Me.TemplateConfigurationRibbonPage.Text = "Configuración de Plantillas"
        '
        'TemplateConfigurationRibbonPageGroup
        '
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.NewBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.CopyBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.BooksBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.ItemLinks.Add(Me.TabPagesBarButtonItem)
        Me.TemplateConfigurationRibbonPageGroup.Name = "TemplateConfigurationRibbonPageGroup"
        Me.TemplateConfigurationRibbonPageGroup.Text = "Configuración de Plantillas"
        '
        'NewBarButtonItem
        '
        Me.NewBarButtonItem.Caption = "Nueva"
        Me.NewBarButtonItem.Id = 8
        Me.NewBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.NewBarButtonItem.Name = "NewBarButtonItem"
        ToolTipTitleItem1.Text = "Nueva"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Este botón prepara la pantalla para crear una nueva plantilla"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem14)
        Me.NewBarButtonItem.SuperTip = SuperToolTip1
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 9
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 4
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem2.Text = "Guardar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Guarda la configuración actual de la plantilla" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem15.LeftIndent = 6
        ToolTipTitleItem15.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem15)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip2
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 10
        Me.SearchBarButtonItem.ImageOptions.LargeImageIndex = 5
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        ToolTipTitleItem3.Text = "Buscar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Abre la pantalla de búsqueda de plantillas" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem16)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip3
        '
        'CopyBarButtonItem
        '
        Me.CopyBarButtonItem.Caption = "Copiar"
        Me.CopyBarButtonItem.Id = 11
        Me.CopyBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.CopyBarButtonItem.Name = "CopyBarButtonItem"
        ToolTipTitleItem4.Text = "Copiar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Copia la plantalla seleccionada a una nueva plantilla"
        ToolTipTitleItem17.LeftIndent = 6
        ToolTipTitleItem17.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem17)
        Me.CopyBarButtonItem.SuperTip = SuperToolTip4
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 12
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Borra la plantilla seleccionada actualmente"
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem18)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip5
        '
        'BooksBarButtonItem
        '
        Me.BooksBarButtonItem.Caption = "Books"
        Me.BooksBarButtonItem.Id = 13
        Me.BooksBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.BooksBarButtonItem.Name = "BooksBarButtonItem"
        ToolTipTitleItem6.Text = "Books"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Abre la pantalla de administración de books."
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem19)
        Me.BooksBarButtonItem.SuperTip = SuperToolTip6
        '
        'TabPagesBarButtonItem
        '
        Me.TabPagesBarButtonItem.Caption = "Pestañas"
        Me.TabPagesBarButtonItem.Id = 14
        Me.TabPagesBarButtonItem.ImageOptions.LargeImageIndex = 6
        Me.TabPagesBarButtonItem.Name = "TabPagesBarButtonItem"
        ToolTipTitleItem7.Text = "Pestañas"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Abre la pantalla de pestañas de encabezado de la plantilla seleccionada."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem20)
        Me.TabPagesBarButtonItem.SuperTip = SuperToolTip7
        '
        'xEBC100013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(814, 673)
        Me.Name = "xEBC100013"
        Me.Text = "Configuración de Plantillas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetalle.ResumeLayout(False)
        CType(Me.dgDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcEncabezado.ResumeLayout(False)
        Me.pnlTools.ResumeLayout(False)
        Me.toolCompControls.ResumeLayout(False)
        Me.toolCompControls.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
