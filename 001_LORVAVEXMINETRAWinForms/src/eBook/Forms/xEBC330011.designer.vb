Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC330011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC330011))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AceptBarButtonIte = New DevExpress.XtraBars.BarButtonItem()
        Me.CancelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SelectAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UnselectAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblRegistros = New System.Windows.Forms.Label()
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
        Me.txtSeleccion = New System.Windows.Forms.TextBox()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblEstatus = New System.Windows.Forms.Label()
        Me.tvNiveles = New System.Windows.Forms.TreeView()
        Me.dtgNiveles = New System.Windows.Forms.DataGrid()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonGroup2 = New DevExpress.XtraBars.BarButtonGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgNiveles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SelectAllBarButtonItem, Me.UnselectAllBarButtonItem, Me.AceptBarButtonIte, Me.CancelBarButtonItem, Me.BarButtonItem1, Me.BarButtonGroup2, Me.BarButtonItem2, Me.BarButtonItem3})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.MaxItemId = 18
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PictureBox2)
        Me.ClientPanel.Controls.Add(Me.lblEstatus)
        Me.ClientPanel.Controls.Add(Me.tvNiveles)
        Me.ClientPanel.Controls.Add(Me.dtgNiveles)
        Me.ClientPanel.Controls.Add(Me.GroupBox1)
        Me.ClientPanel.Controls.Add(Me.txtSeleccion)
        Me.ClientPanel.Controls.Add(Me.PictureBox1)
        Me.ClientPanel.Controls.Add(Me.txtBuscar)
        Me.ClientPanel.Controls.Add(Me.lblTitulo)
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
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup2, Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Herramientas"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.AceptBarButtonIte)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.CancelBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Opciones"
        '
        'AceptBarButtonIte
        '
        Me.AceptBarButtonIte.Caption = "Seleccionar"
        Me.AceptBarButtonIte.Id = 10
        Me.AceptBarButtonIte.LargeImageIndex = 0
        Me.AceptBarButtonIte.Name = "AceptBarButtonIte"
        '
        'CancelBarButtonItem
        '
        Me.CancelBarButtonItem.Caption = "Cancelar"
        Me.CancelBarButtonItem.Id = 11
        Me.CancelBarButtonItem.LargeImageIndex = 1
        Me.CancelBarButtonItem.Name = "CancelBarButtonItem"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SelectAllBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.UnselectAllBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarButtonItem3)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'SelectAllBarButtonItem
        '
        Me.SelectAllBarButtonItem.Caption = "Seleccionar todos"
        Me.SelectAllBarButtonItem.Id = 8
        Me.SelectAllBarButtonItem.LargeImageIndex = 2
        Me.SelectAllBarButtonItem.Name = "SelectAllBarButtonItem"
        '
        'UnselectAllBarButtonItem
        '
        Me.UnselectAllBarButtonItem.Caption = "Deseleccionar todos"
        Me.UnselectAllBarButtonItem.Id = 9
        Me.UnselectAllBarButtonItem.LargeImageIndex = 3
        Me.UnselectAllBarButtonItem.Name = "UnselectAllBarButtonItem"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "BarButtonItem3"
        Me.BarButtonItem3.Id = 17
        Me.BarButtonItem3.Name = "BarButtonItem3"
        Me.BarButtonItem3.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "BarButtonItem2"
        Me.BarButtonItem2.Id = 16
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(516, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 79
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(548, 3)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(216, 21)
        Me.txtBuscar.TabIndex = 77
        Me.txtBuscar.Visible = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.Location = New System.Drawing.Point(12, 3)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(322, 16)
        Me.lblTitulo.TabIndex = 78
        Me.lblTitulo.Text = "Seleccione el nivel del cual se obtendrá el saldo."
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRegistros)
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
        Me.GroupBox1.Location = New System.Drawing.Point(10, 308)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 87)
        Me.GroupBox1.TabIndex = 84
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistros.ForeColor = System.Drawing.Color.Navy
        Me.lblRegistros.Location = New System.Drawing.Point(123, 58)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(497, 27)
        Me.lblRegistros.TabIndex = 78
        Me.lblRegistros.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblRegistros.Visible = False
        '
        'btnMem9
        '
        Me.btnMem9.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem9.Appearance.Options.UseFont = True
        Me.btnMem9.Location = New System.Drawing.Point(580, 22)
        Me.btnMem9.Name = "btnMem9"
        Me.btnMem9.Size = New System.Drawing.Size(40, 23)
        Me.btnMem9.TabIndex = 77
        Me.btnMem9.Text = "M9"
        '
        'btnMem8
        '
        Me.btnMem8.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem8.Appearance.Options.UseFont = True
        Me.btnMem8.Location = New System.Drawing.Point(536, 22)
        Me.btnMem8.Name = "btnMem8"
        Me.btnMem8.Size = New System.Drawing.Size(40, 23)
        Me.btnMem8.TabIndex = 76
        Me.btnMem8.Text = "M8"
        '
        'btnMem7
        '
        Me.btnMem7.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem7.Appearance.Options.UseFont = True
        Me.btnMem7.Location = New System.Drawing.Point(492, 22)
        Me.btnMem7.Name = "btnMem7"
        Me.btnMem7.Size = New System.Drawing.Size(40, 23)
        Me.btnMem7.TabIndex = 75
        Me.btnMem7.Text = "M7"
        '
        'btnMem6
        '
        Me.btnMem6.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem6.Appearance.Options.UseFont = True
        Me.btnMem6.Location = New System.Drawing.Point(448, 22)
        Me.btnMem6.Name = "btnMem6"
        Me.btnMem6.Size = New System.Drawing.Size(40, 23)
        Me.btnMem6.TabIndex = 74
        Me.btnMem6.Text = "M6"
        '
        'btnMem5
        '
        Me.btnMem5.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem5.Appearance.Options.UseFont = True
        Me.btnMem5.Location = New System.Drawing.Point(404, 22)
        Me.btnMem5.Name = "btnMem5"
        Me.btnMem5.Size = New System.Drawing.Size(40, 23)
        Me.btnMem5.TabIndex = 73
        Me.btnMem5.Text = "M5"
        '
        'btnMem4
        '
        Me.btnMem4.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem4.Appearance.Options.UseFont = True
        Me.btnMem4.Location = New System.Drawing.Point(360, 22)
        Me.btnMem4.Name = "btnMem4"
        Me.btnMem4.Size = New System.Drawing.Size(40, 23)
        Me.btnMem4.TabIndex = 72
        Me.btnMem4.Text = "M4"
        '
        'btnMem3
        '
        Me.btnMem3.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem3.Appearance.Options.UseFont = True
        Me.btnMem3.Location = New System.Drawing.Point(316, 22)
        Me.btnMem3.Name = "btnMem3"
        Me.btnMem3.Size = New System.Drawing.Size(40, 23)
        Me.btnMem3.TabIndex = 71
        Me.btnMem3.Text = "M3"
        '
        'btnMem2
        '
        Me.btnMem2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMem2.Appearance.Options.UseFont = True
        Me.btnMem2.Location = New System.Drawing.Point(272, 22)
        Me.btnMem2.Name = "btnMem2"
        Me.btnMem2.Size = New System.Drawing.Size(40, 23)
        Me.btnMem2.TabIndex = 70
        Me.btnMem2.Text = "M2"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(123, 21)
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
        Me.btnMem1.Location = New System.Drawing.Point(228, 22)
        Me.btnMem1.Name = "btnMem1"
        Me.btnMem1.Size = New System.Drawing.Size(40, 23)
        Me.btnMem1.TabIndex = 68
        Me.btnMem1.Text = "M1"
        '
        'txtSeleccion
        '
        Me.txtSeleccion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSeleccion.Location = New System.Drawing.Point(10, 302)
        Me.txtSeleccion.Name = "txtSeleccion"
        Me.txtSeleccion.Size = New System.Drawing.Size(760, 21)
        Me.txtSeleccion.TabIndex = 83
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "1370385813_Check.png")
        Me.ImageCollection1.Images.SetKeyName(1, "1370385870_Delete.png")
        Me.ImageCollection1.Images.SetKeyName(2, "1370417503_to_do_list_cheked_all.png")
        Me.ImageCollection1.Images.SetKeyName(3, "1370417509_to_do_list_cheked_1.png")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(372, 142)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(31, 32)
        Me.PictureBox2.TabIndex = 88
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'lblEstatus
        '
        Me.lblEstatus.BackColor = System.Drawing.Color.White
        Me.lblEstatus.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstatus.ForeColor = System.Drawing.Color.Navy
        Me.lblEstatus.Location = New System.Drawing.Point(32, 86)
        Me.lblEstatus.Name = "lblEstatus"
        Me.lblEstatus.Size = New System.Drawing.Size(720, 40)
        Me.lblEstatus.TabIndex = 87
        Me.lblEstatus.Text = "Espere un momento por favor..."
        Me.lblEstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEstatus.Visible = False
        '
        'tvNiveles
        '
        Me.tvNiveles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvNiveles.CheckBoxes = True
        Me.tvNiveles.FullRowSelect = True
        Me.tvNiveles.Indent = 50
        Me.tvNiveles.Location = New System.Drawing.Point(11, 30)
        Me.tvNiveles.Name = "tvNiveles"
        Me.tvNiveles.ShowLines = False
        Me.tvNiveles.Size = New System.Drawing.Size(760, 266)
        Me.tvNiveles.TabIndex = 85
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
        Me.dtgNiveles.Location = New System.Drawing.Point(11, 30)
        Me.dtgNiveles.Name = "dtgNiveles"
        Me.dtgNiveles.PreferredColumnWidth = 275
        Me.dtgNiveles.ReadOnly = True
        Me.dtgNiveles.Size = New System.Drawing.Size(760, 192)
        Me.dtgNiveles.TabIndex = 86
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 13
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Caption = "BarButtonGroup2"
        Me.BarButtonGroup2.Id = 15
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        '
        'xEBC330011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC330011"
        Me.Text = "Niveles de sumarizacion"
        Me.UrlDocumentation = "http://www.vendor.example/Extranet/FindDocumentation.aspx?MN=Suite&FN=eBookGene" &
    "ralRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgNiveles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SelectAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UnselectAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AceptBarButtonIte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CancelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As DevExpress.XtraEditors.GroupControl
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
    Friend WithEvents txtSeleccion As System.Windows.Forms.TextBox
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblEstatus As System.Windows.Forms.Label
    Friend WithEvents tvNiveles As System.Windows.Forms.TreeView
    Friend WithEvents dtgNiveles As System.Windows.Forms.DataGrid
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
