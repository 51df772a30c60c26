<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EB140016
    Inherits LORVAVEX.MINETRA.WinForms.frm_FullScreen_Grl_1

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EB140016))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.toolHeader = New System.Windows.Forms.ToolStrip()
        Me.tsbExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.tscBooks = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.cboField1 = New System.Windows.Forms.ComboBox()
        Me.cboCompare1 = New System.Windows.Forms.ComboBox()
        Me.txtField1 = New System.Windows.Forms.TextBox()
        Me.dtpField1 = New System.Windows.Forms.DateTimePicker()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dtpField2 = New System.Windows.Forms.DateTimePicker()
        Me.txtField2 = New System.Windows.Forms.TextBox()
        Me.cboCompare2 = New System.Windows.Forms.ComboBox()
        Me.cboField2 = New System.Windows.Forms.ComboBox()
        Me.dtpField3 = New System.Windows.Forms.DateTimePicker()
        Me.txtField3 = New System.Windows.Forms.TextBox()
        Me.cboCompare3 = New System.Windows.Forms.ComboBox()
        Me.cboField3 = New System.Windows.Forms.ComboBox()
        Me.cboConcatena2 = New System.Windows.Forms.ComboBox()
        Me.cboConcatena3 = New System.Windows.Forms.ComboBox()
        Me.chkEnableFilter2 = New System.Windows.Forms.CheckBox()
        Me.chkEnableFilter3 = New System.Windows.Forms.CheckBox()
        Me.pnlPantalla.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.pnlCentro.SuspendLayout()
        Me.toolHeader.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Text = "BUSQUEDA AVANZADA"
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.chkEnableFilter3)
        Me.pnlHeader.Controls.Add(Me.chkEnableFilter2)
        Me.pnlHeader.Controls.Add(Me.cboConcatena3)
        Me.pnlHeader.Controls.Add(Me.cboConcatena2)
        Me.pnlHeader.Controls.Add(Me.dtpField3)
        Me.pnlHeader.Controls.Add(Me.txtField3)
        Me.pnlHeader.Controls.Add(Me.cboCompare3)
        Me.pnlHeader.Controls.Add(Me.cboField3)
        Me.pnlHeader.Controls.Add(Me.dtpField2)
        Me.pnlHeader.Controls.Add(Me.txtField2)
        Me.pnlHeader.Controls.Add(Me.cboCompare2)
        Me.pnlHeader.Controls.Add(Me.cboField2)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.btnClear)
        Me.pnlHeader.Controls.Add(Me.btnAll)
        Me.pnlHeader.Controls.Add(Me.dtpField1)
        Me.pnlHeader.Controls.Add(Me.txtField1)
        Me.pnlHeader.Controls.Add(Me.cboCompare1)
        Me.pnlHeader.Controls.Add(Me.cboField1)
        Me.pnlHeader.Controls.Add(Me.toolHeader)
        Me.pnlHeader.Size = New System.Drawing.Size(826, 120)
        '
        'pnlCentro
        '
        Me.pnlCentro.Controls.Add(Me.dgvData)
        Me.pnlCentro.Location = New System.Drawing.Point(3, 136)
        Me.pnlCentro.Size = New System.Drawing.Size(778, 307)
        '
        'toolHeader
        '
        Me.toolHeader.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolHeader.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExportExcel, Me.tscBooks, Me.ToolStripSeparator1, Me.tsbExit})
        Me.toolHeader.Location = New System.Drawing.Point(0, 0)
        Me.toolHeader.Name = "toolHeader"
        Me.toolHeader.Size = New System.Drawing.Size(826, 31)
        Me.toolHeader.TabIndex = 0
        Me.toolHeader.Text = "toolHeader"
        '
        'tsbExportExcel
        '
        Me.tsbExportExcel.Image = CType(resources.GetObject("tsbExportExcel.Image"), System.Drawing.Image)
        Me.tsbExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportExcel.Name = "tsbExportExcel"
        Me.tsbExportExcel.Size = New System.Drawing.Size(114, 28)
        Me.tsbExportExcel.Text = "Exportar a Excel"
        Me.tsbExportExcel.ToolTipText = "Exportar el contenido actual a Excel."
        '
        'tscBooks
        '
        Me.tscBooks.AutoToolTip = True
        Me.tscBooks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscBooks.Name = "tscBooks"
        Me.tscBooks.Size = New System.Drawing.Size(121, 31)
        Me.tscBooks.ToolTipText = "Selecciona el book."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = My.Resources.Resources.out_32
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(55, 28)
        Me.tsbExit.Text = "Salir"
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(0, 0)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvData.Size = New System.Drawing.Size(778, 307)
        Me.dgvData.TabIndex = 0
        '
        'cboField1
        '
        Me.cboField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField1.FormattingEnabled = True
        Me.cboField1.Location = New System.Drawing.Point(111, 34)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Size = New System.Drawing.Size(121, 22)
        Me.cboField1.TabIndex = 1
        '
        'cboCompare1
        '
        Me.cboCompare1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare1.FormattingEnabled = True
        Me.cboCompare1.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare1.Location = New System.Drawing.Point(238, 34)
        Me.cboCompare1.Name = "cboCompare1"
        Me.cboCompare1.Size = New System.Drawing.Size(100, 22)
        Me.cboCompare1.TabIndex = 2
        '
        'txtField1
        '
        Me.txtField1.Location = New System.Drawing.Point(344, 34)
        Me.txtField1.Name = "txtField1"
        Me.txtField1.Size = New System.Drawing.Size(120, 20)
        Me.txtField1.TabIndex = 3
        '
        'dtpField1
        '
        Me.dtpField1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField1.Location = New System.Drawing.Point(344, 34)
        Me.dtpField1.Name = "dtpField1"
        Me.dtpField1.Size = New System.Drawing.Size(100, 20)
        Me.dtpField1.TabIndex = 4
        '
        'btnAll
        '
        Me.btnAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAll.Location = New System.Drawing.Point(580, 34)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(104, 34)
        Me.btnAll.TabIndex = 5
        Me.btnAll.Text = "Todos"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(690, 34)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(104, 34)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Limpiar"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(470, 34)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(104, 34)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.Text = "Buscar"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'dtpField2
        '
        Me.dtpField2.Enabled = False
        Me.dtpField2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField2.Location = New System.Drawing.Point(344, 62)
        Me.dtpField2.Name = "dtpField2"
        Me.dtpField2.Size = New System.Drawing.Size(100, 20)
        Me.dtpField2.TabIndex = 11
        '
        'txtField2
        '
        Me.txtField2.Enabled = False
        Me.txtField2.Location = New System.Drawing.Point(344, 62)
        Me.txtField2.Name = "txtField2"
        Me.txtField2.Size = New System.Drawing.Size(120, 20)
        Me.txtField2.TabIndex = 10
        '
        'cboCompare2
        '
        Me.cboCompare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare2.Enabled = False
        Me.cboCompare2.FormattingEnabled = True
        Me.cboCompare2.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare2.Location = New System.Drawing.Point(238, 62)
        Me.cboCompare2.Name = "cboCompare2"
        Me.cboCompare2.Size = New System.Drawing.Size(100, 22)
        Me.cboCompare2.TabIndex = 9
        '
        'cboField2
        '
        Me.cboField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField2.Enabled = False
        Me.cboField2.FormattingEnabled = True
        Me.cboField2.Location = New System.Drawing.Point(111, 62)
        Me.cboField2.Name = "cboField2"
        Me.cboField2.Size = New System.Drawing.Size(121, 22)
        Me.cboField2.TabIndex = 8
        '
        'dtpField3
        '
        Me.dtpField3.Enabled = False
        Me.dtpField3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField3.Location = New System.Drawing.Point(344, 90)
        Me.dtpField3.Name = "dtpField3"
        Me.dtpField3.Size = New System.Drawing.Size(100, 20)
        Me.dtpField3.TabIndex = 15
        '
        'txtField3
        '
        Me.txtField3.Enabled = False
        Me.txtField3.Location = New System.Drawing.Point(344, 90)
        Me.txtField3.Name = "txtField3"
        Me.txtField3.Size = New System.Drawing.Size(120, 20)
        Me.txtField3.TabIndex = 14
        '
        'cboCompare3
        '
        Me.cboCompare3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare3.Enabled = False
        Me.cboCompare3.FormattingEnabled = True
        Me.cboCompare3.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare3.Location = New System.Drawing.Point(238, 90)
        Me.cboCompare3.Name = "cboCompare3"
        Me.cboCompare3.Size = New System.Drawing.Size(100, 22)
        Me.cboCompare3.TabIndex = 13
        '
        'cboField3
        '
        Me.cboField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField3.Enabled = False
        Me.cboField3.FormattingEnabled = True
        Me.cboField3.Location = New System.Drawing.Point(111, 90)
        Me.cboField3.Name = "cboField3"
        Me.cboField3.Size = New System.Drawing.Size(121, 22)
        Me.cboField3.TabIndex = 12
        '
        'cboConcatena2
        '
        Me.cboConcatena2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConcatena2.Enabled = False
        Me.cboConcatena2.FormattingEnabled = True
        Me.cboConcatena2.Items.AddRange(New Object() {"Y", "O"})
        Me.cboConcatena2.Location = New System.Drawing.Point(55, 62)
        Me.cboConcatena2.Name = "cboConcatena2"
        Me.cboConcatena2.Size = New System.Drawing.Size(50, 22)
        Me.cboConcatena2.TabIndex = 16
        '
        'cboConcatena3
        '
        Me.cboConcatena3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConcatena3.Enabled = False
        Me.cboConcatena3.FormattingEnabled = True
        Me.cboConcatena3.Items.AddRange(New Object() {"Y", "O"})
        Me.cboConcatena3.Location = New System.Drawing.Point(55, 88)
        Me.cboConcatena3.Name = "cboConcatena3"
        Me.cboConcatena3.Size = New System.Drawing.Size(50, 22)
        Me.cboConcatena3.TabIndex = 17
        '
        'chkEnableFilter2
        '
        Me.chkEnableFilter2.AutoSize = True
        Me.chkEnableFilter2.Location = New System.Drawing.Point(24, 64)
        Me.chkEnableFilter2.Name = "chkEnableFilter2"
        Me.chkEnableFilter2.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableFilter2.TabIndex = 18
        Me.chkEnableFilter2.UseVisualStyleBackColor = True
        '
        'chkEnableFilter3
        '
        Me.chkEnableFilter3.AutoSize = True
        Me.chkEnableFilter3.Location = New System.Drawing.Point(24, 92)
        Me.chkEnableFilter3.Name = "chkEnableFilter3"
        Me.chkEnableFilter3.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableFilter3.TabIndex = 19
        Me.chkEnableFilter3.UseVisualStyleBackColor = True
        '
        'EB140016
        '
        Me.ClientSize = New System.Drawing.Size(848, 532)
        Me.Name = "EB140016"
        Me.pnlPantalla.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlCentro.ResumeLayout(False)
        Me.toolHeader.ResumeLayout(False)
        Me.toolHeader.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolHeader As ToolStrip
    Friend WithEvents tsbExit As ToolStripButton
    Friend WithEvents dgvData As DataGridView
    Friend WithEvents cboField1 As ComboBox
    Friend WithEvents cboCompare1 As ComboBox
    Friend WithEvents dtpField1 As DateTimePicker
    Friend WithEvents txtField1 As TextBox
    Friend WithEvents btnAll As Button
    Friend WithEvents tscBooks As ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnClear As Button
    Friend WithEvents btnSearch As Button
    Friend WithEvents cboConcatena3 As ComboBox
    Friend WithEvents cboConcatena2 As ComboBox
    Friend WithEvents dtpField3 As DateTimePicker
    Friend WithEvents txtField3 As TextBox
    Friend WithEvents cboCompare3 As ComboBox
    Friend WithEvents cboField3 As ComboBox
    Friend WithEvents dtpField2 As DateTimePicker
    Friend WithEvents txtField2 As TextBox
    Friend WithEvents cboCompare2 As ComboBox
    Friend WithEvents cboField2 As ComboBox
    Friend WithEvents chkEnableFilter3 As CheckBox
    Friend WithEvents chkEnableFilter2 As CheckBox
    Friend WithEvents tsbExportExcel As ToolStripButton
End Class
