Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAyudaNiveles
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMem9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMem2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnMem1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblEstatus As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents txtSeleccion As System.Windows.Forms.TextBox
    Friend WithEvents tvNiveles As System.Windows.Forms.TreeView
    Friend WithEvents dtgNiveles As System.Windows.Forms.DataGrid
    Friend WithEvents SelectAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents deselectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SelectBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents lblRegistros As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAyudaNiveles))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SelectAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.deselectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SelectBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnMem9 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem8 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem7 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem6 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem5 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem4 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem3 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMem2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnMem1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.txtSeleccion = New System.Windows.Forms.TextBox()
        Me.tvNiveles = New System.Windows.Forms.TreeView()
        Me.dtgNiveles = New System.Windows.Forms.DataGrid()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblRegistros = New System.Windows.Forms.Label()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgNiveles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SelectAllBarButtonItem, Me.deselectBarButtonItem, Me.SelectBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(778, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.lblRegistros)
        Me.ClientPanel.Controls.Add(Me.GroupBox1)
        Me.ClientPanel.Controls.Add(Me.PictureBox2)
        Me.ClientPanel.Controls.Add(Me.PictureBox1)
        Me.ClientPanel.Controls.Add(Me.lblEstatus)
        Me.ClientPanel.Controls.Add(Me.txtBuscar)
        Me.ClientPanel.Controls.Add(Me.lblTitulo)
        Me.ClientPanel.Controls.Add(Me.txtSeleccion)
        Me.ClientPanel.Controls.Add(Me.tvNiveles)
        Me.ClientPanel.Controls.Add(Me.dtgNiveles)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(778, 390)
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
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Herramientas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SelectAllBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.deselectBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SelectBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SelectAllBarButtonItem
        '
        Me.SelectAllBarButtonItem.Caption = "Seleccionar todos"
        Me.SelectAllBarButtonItem.Id = 8
        Me.SelectAllBarButtonItem.LargeImageIndex = 1
        Me.SelectAllBarButtonItem.Name = "SelectAllBarButtonItem"
        '
        'deselectBarButtonItem
        '
        Me.deselectBarButtonItem.Caption = "Deseleccionar todos"
        Me.deselectBarButtonItem.Id = 9
        Me.deselectBarButtonItem.LargeImageIndex = 2
        Me.deselectBarButtonItem.Name = "deselectBarButtonItem"
        '
        'SelectBarButtonItem
        '
        Me.SelectBarButtonItem.Caption = "Seleccionar"
        Me.SelectBarButtonItem.Id = 10
        Me.SelectBarButtonItem.LargeImageIndex = 0
        Me.SelectBarButtonItem.Name = "SelectBarButtonItem"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnMem9)
        Me.GroupBox1.Controls.Add(Me.btnMem8)
        Me.GroupBox1.Controls.Add(Me.btnMem7)
        Me.GroupBox1.Controls.Add(Me.btnMem6)
        Me.GroupBox1.Controls.Add(Me.btnMem5)
        Me.GroupBox1.Controls.Add(Me.btnMem4)
        Me.GroupBox1.Controls.Add(Me.btnMem3)
        Me.GroupBox1.Controls.Add(Me.btnMem2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnMem1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 317)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 36)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'btnMem9
        '
        Me.btnMem9.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem9.Appearance.Options.UseFont = True
        Me.btnMem9.Location = New System.Drawing.Point(511, 9)
        Me.btnMem9.Name = "btnMem9"
        Me.btnMem9.Size = New System.Drawing.Size(40, 23)
        Me.btnMem9.TabIndex = 77
        Me.btnMem9.Text = "M9"
        '
        'btnMem8
        '
        Me.btnMem8.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem8.Appearance.Options.UseFont = True
        Me.btnMem8.Location = New System.Drawing.Point(467, 9)
        Me.btnMem8.Name = "btnMem8"
        Me.btnMem8.Size = New System.Drawing.Size(40, 23)
        Me.btnMem8.TabIndex = 76
        Me.btnMem8.Text = "M8"
        '
        'btnMem7
        '
        Me.btnMem7.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem7.Appearance.Options.UseFont = True
        Me.btnMem7.Location = New System.Drawing.Point(423, 9)
        Me.btnMem7.Name = "btnMem7"
        Me.btnMem7.Size = New System.Drawing.Size(40, 23)
        Me.btnMem7.TabIndex = 75
        Me.btnMem7.Text = "M7"
        '
        'btnMem6
        '
        Me.btnMem6.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem6.Appearance.Options.UseFont = True
        Me.btnMem6.Location = New System.Drawing.Point(379, 9)
        Me.btnMem6.Name = "btnMem6"
        Me.btnMem6.Size = New System.Drawing.Size(40, 23)
        Me.btnMem6.TabIndex = 74
        Me.btnMem6.Text = "M6"
        '
        'btnMem5
        '
        Me.btnMem5.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem5.Appearance.Options.UseFont = True
        Me.btnMem5.Location = New System.Drawing.Point(335, 9)
        Me.btnMem5.Name = "btnMem5"
        Me.btnMem5.Size = New System.Drawing.Size(40, 23)
        Me.btnMem5.TabIndex = 73
        Me.btnMem5.Text = "M5"
        '
        'btnMem4
        '
        Me.btnMem4.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem4.Appearance.Options.UseFont = True
        Me.btnMem4.Location = New System.Drawing.Point(291, 9)
        Me.btnMem4.Name = "btnMem4"
        Me.btnMem4.Size = New System.Drawing.Size(40, 23)
        Me.btnMem4.TabIndex = 72
        Me.btnMem4.Text = "M4"
        '
        'btnMem3
        '
        Me.btnMem3.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem3.Appearance.Options.UseFont = True
        Me.btnMem3.Location = New System.Drawing.Point(247, 9)
        Me.btnMem3.Name = "btnMem3"
        Me.btnMem3.Size = New System.Drawing.Size(40, 23)
        Me.btnMem3.TabIndex = 71
        Me.btnMem3.Text = "M3"
        '
        'btnMem2
        '
        Me.btnMem2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem2.Appearance.Options.UseFont = True
        Me.btnMem2.Location = New System.Drawing.Point(203, 9)
        Me.btnMem2.Name = "btnMem2"
        Me.btnMem2.Size = New System.Drawing.Size(40, 23)
        Me.btnMem2.TabIndex = 70
        Me.btnMem2.Text = "M2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(54, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Seleccion Rapida:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMem1
        '
        Me.btnMem1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem1.Appearance.Options.UseFont = True
        Me.btnMem1.Location = New System.Drawing.Point(159, 9)
        Me.btnMem1.Name = "btnMem1"
        Me.btnMem1.Size = New System.Drawing.Size(40, 23)
        Me.btnMem1.TabIndex = 68
        Me.btnMem1.Text = "M1"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(356, 192)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(31, 32)
        Me.PictureBox2.TabIndex = 86
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(508, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 85
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'lblEstatus
        '
        Me.lblEstatus.BackColor = System.Drawing.Color.White
        Me.lblEstatus.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatus.ForeColor = System.Drawing.Color.Navy
        Me.lblEstatus.Location = New System.Drawing.Point(16, 136)
        Me.lblEstatus.Name = "lblEstatus"
        Me.lblEstatus.Size = New System.Drawing.Size(720, 40)
        Me.lblEstatus.TabIndex = 84
        Me.lblEstatus.Text = "Espere un momento por favor..."
        Me.lblEstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstatus.Visible = False
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(540, 3)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(216, 21)
        Me.txtBuscar.TabIndex = 81
        Me.txtBuscar.Visible = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.Location = New System.Drawing.Point(4, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(322, 16)
        Me.lblTitulo.TabIndex = 82
        Me.lblTitulo.Text = "Seleccione el nivel del cual se obtendrá el saldo."
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSeleccion
        '
        Me.txtSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSeleccion.Location = New System.Drawing.Point(4, 303)
        Me.txtSeleccion.Name = "txtSeleccion"
        Me.txtSeleccion.Size = New System.Drawing.Size(760, 21)
        Me.txtSeleccion.TabIndex = 79
        '
        'tvNiveles
        '
        Me.tvNiveles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvNiveles.CheckBoxes = True
        Me.tvNiveles.FullRowSelect = True
        Me.tvNiveles.Indent = 50
        Me.tvNiveles.Location = New System.Drawing.Point(4, 33)
        Me.tvNiveles.Name = "tvNiveles"
        Me.tvNiveles.ShowLines = False
        Me.tvNiveles.Size = New System.Drawing.Size(762, 264)
        Me.tvNiveles.TabIndex = 78
        '
        'dtgNiveles
        '
        Me.dtgNiveles.BackgroundColor = System.Drawing.Color.White
        Me.dtgNiveles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgNiveles.CaptionFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgNiveles.CaptionText = "NIVELES DE SUMARIZACIÓN"
        Me.dtgNiveles.DataMember = ""
        Me.dtgNiveles.FlatMode = True
        Me.dtgNiveles.ForeColor = System.Drawing.Color.Navy
        Me.dtgNiveles.GridLineColor = System.Drawing.Color.Navy
        Me.dtgNiveles.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.dtgNiveles.HeaderBackColor = System.Drawing.Color.Navy
        Me.dtgNiveles.HeaderFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtgNiveles.HeaderForeColor = System.Drawing.Color.White
        Me.dtgNiveles.Location = New System.Drawing.Point(7, 33)
        Me.dtgNiveles.Name = "dtgNiveles"
        Me.dtgNiveles.PreferredColumnWidth = 275
        Me.dtgNiveles.ReadOnly = True
        Me.dtgNiveles.Size = New System.Drawing.Size(754, 251)
        Me.dtgNiveles.TabIndex = 83
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "1370385813_Check.png")
        Me.ImageCollection1.Images.SetKeyName(1, "1370417503_to_do_list_cheked_all.png")
        Me.ImageCollection1.Images.SetKeyName(2, "1370417509_to_do_list_cheked_1.png")
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.ForeColor = System.Drawing.Color.Navy
        Me.lblRegistros.Location = New System.Drawing.Point(16, 369)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(240, 16)
        Me.lblRegistros.TabIndex = 87
        Me.lblRegistros.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblRegistros.Visible = False
        '
        'frmAyudaNiveles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(778, 552)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAyudaNiveles"
        Me.Text = "Configuracion de niveles"
        Me.UrlDocumentation = "http://www.docs-portal.example/Extranet/FindDocumentation.aspx?MN=Suite&FN=eBookGener" & _
            "alRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgNiveles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
