Namespace ABCP_NET
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PC200010
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents staBar As System.Windows.Forms.StatusBar
    Friend WithEvents sbpEsc As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpMensaje As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents pnlCentro As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Style1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Iniciales As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Nombre As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Correo As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Login As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Puesto As System.Windows.Forms.DataGridTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.pnlFooter = New System.Windows.Forms.Panel()
    Me.staBar = New System.Windows.Forms.StatusBar()
    Me.sbpEsc = New System.Windows.Forms.StatusBarPanel()
    Me.sbpMensaje = New System.Windows.Forms.StatusBarPanel()
    Me.pnlHeader = New System.Windows.Forms.Panel()
    Me.pnlCentro = New System.Windows.Forms.Panel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.DataGrid1 = New System.Windows.Forms.DataGrid()
    Me.Style1 = New System.Windows.Forms.DataGridTableStyle()
    Me.Iniciales = New System.Windows.Forms.DataGridTextBoxColumn()
    Me.Nombre = New System.Windows.Forms.DataGridTextBoxColumn()
    Me.Correo = New System.Windows.Forms.DataGridTextBoxColumn()
    Me.Login = New System.Windows.Forms.DataGridTextBoxColumn()
    Me.Puesto = New System.Windows.Forms.DataGridTextBoxColumn()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.btnSalir = New System.Windows.Forms.Button()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.lblDescription = New System.Windows.Forms.Label()
    Me.lblName = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.pnlFooter.SuspendLayout()
    CType(Me.sbpEsc, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.sbpMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlCentro.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlFooter
    '
    Me.pnlFooter.Controls.Add(Me.staBar)
    Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlFooter.Location = New System.Drawing.Point(0, 478)
    Me.pnlFooter.Name = "pnlFooter"
    Me.pnlFooter.Size = New System.Drawing.Size(608, 24)
    Me.pnlFooter.TabIndex = 4
    '
    'staBar
    '
    Me.staBar.Dock = System.Windows.Forms.DockStyle.Fill
    Me.staBar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.staBar.Location = New System.Drawing.Point(0, 0)
    Me.staBar.Name = "staBar"
    Me.staBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpEsc, Me.sbpMensaje})
    Me.staBar.ShowPanels = True
    Me.staBar.Size = New System.Drawing.Size(608, 24)
    Me.staBar.SizingGrip = False
    Me.staBar.TabIndex = 0
    Me.staBar.Text = "StatusBar1"
    '
    'sbpEsc
    '
    Me.sbpEsc.Alignment = System.Windows.Forms.HorizontalAlignment.Center
    Me.sbpEsc.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
    Me.sbpEsc.Text = "<Esc> Menú anterior"
    Me.sbpEsc.Width = 136
    '
    'sbpMensaje
    '
    Me.sbpMensaje.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
    Me.sbpMensaje.Width = 472
    '
    'pnlHeader
    '
    Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
    Me.pnlHeader.Name = "pnlHeader"
    Me.pnlHeader.Size = New System.Drawing.Size(608, 8)
    Me.pnlHeader.TabIndex = 5
    '
    'pnlCentro
    '
    Me.pnlCentro.Controls.Add(Me.Panel2)
    Me.pnlCentro.Controls.Add(Me.GroupBox1)
    Me.pnlCentro.Controls.Add(Me.Panel1)
    Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlCentro.Location = New System.Drawing.Point(0, 8)
    Me.pnlCentro.Name = "pnlCentro"
    Me.pnlCentro.Size = New System.Drawing.Size(608, 470)
    Me.pnlCentro.TabIndex = 6
    '
    'Panel2
    '
    Me.Panel2.Controls.Add(Me.DataGrid1)
    Me.Panel2.Location = New System.Drawing.Point(4, 68)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(600, 342)
    Me.Panel2.TabIndex = 7
    '
    'DataGrid1
    '
    Me.DataGrid1.CaptionVisible = False
    Me.DataGrid1.DataMember = ""
    Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
    Me.DataGrid1.Name = "DataGrid1"
    Me.DataGrid1.ReadOnly = True
    Me.DataGrid1.RowHeadersVisible = False
    Me.DataGrid1.Size = New System.Drawing.Size(600, 342)
    Me.DataGrid1.TabIndex = 0
    Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.Style1})
    '
    'Style1
    '
    Me.Style1.AllowSorting = False
    Me.Style1.DataGrid = Me.DataGrid1
    Me.Style1.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.Iniciales, Me.Nombre, Me.Correo, Me.Login, Me.Puesto})
    Me.Style1.HeaderForeColor = System.Drawing.SystemColors.ControlText
    Me.Style1.MappingName = ""
    Me.Style1.ReadOnly = True
    '
    'Iniciales
    '
    Me.Iniciales.Format = ""
    Me.Iniciales.FormatInfo = Nothing
    Me.Iniciales.HeaderText = "Iniciales"
    Me.Iniciales.MappingName = "Iniciales"
    Me.Iniciales.NullText = ""
    Me.Iniciales.Width = 70
    '
    'Nombre
    '
    Me.Nombre.Format = ""
    Me.Nombre.FormatInfo = Nothing
    Me.Nombre.HeaderText = "Nombre"
    Me.Nombre.MappingName = "Nombre"
    Me.Nombre.NullText = ""
    Me.Nombre.Width = 150
    '
    'Correo
    '
    Me.Correo.Format = ""
    Me.Correo.FormatInfo = Nothing
    Me.Correo.HeaderText = "Correo"
    Me.Correo.MappingName = "Correo"
    Me.Correo.NullText = ""
    Me.Correo.Width = 150
    '
    'Login
    '
    Me.Login.Format = ""
    Me.Login.FormatInfo = Nothing
    Me.Login.HeaderText = "Login"
    Me.Login.MappingName = "Login"
    Me.Login.NullText = ""
    Me.Login.Width = 75
    '
    'Puesto
    '
    Me.Puesto.Format = ""
    Me.Puesto.FormatInfo = Nothing
    Me.Puesto.HeaderText = "Puesto"
    Me.Puesto.MappingName = "Puesto"
    Me.Puesto.NullText = ""
    Me.Puesto.Width = 150
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.btnSalir)
    Me.GroupBox1.Location = New System.Drawing.Point(488, 416)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(112, 48)
    Me.GroupBox1.TabIndex = 6
    Me.GroupBox1.TabStop = False
    '
    'btnSalir
    '
    Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnSalir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSalir.Location = New System.Drawing.Point(16, 16)
    Me.btnSalir.Name = "btnSalir"
    Me.btnSalir.Size = New System.Drawing.Size(80, 24)
    Me.btnSalir.TabIndex = 4
    Me.btnSalir.Text = "Salir"
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.lblDescription)
    Me.Panel1.Controls.Add(Me.lblName)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Controls.Add(Me.Label5)
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(608, 64)
    Me.Panel1.TabIndex = 5
    '
    'lblDescription
    '
    Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblDescription.Location = New System.Drawing.Point(122, 32)
    Me.lblDescription.Name = "lblDescription"
    Me.lblDescription.Size = New System.Drawing.Size(350, 21)
    Me.lblDescription.TabIndex = 6
    Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblName
    '
    Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblName.Location = New System.Drawing.Point(122, 8)
    Me.lblName.Name = "lblName"
    Me.lblName.Size = New System.Drawing.Size(350, 21)
    Me.lblName.TabIndex = 5
    Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(38, 34)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(79, 17)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Descripcion:"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(10, 10)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(103, 17)
    Me.Label5.TabIndex = 1
    Me.Label5.Text = "Clave del Grupo:"
    '
    'PC200010
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
    Me.CancelButton = Me.btnSalir
    Me.ClientSize = New System.Drawing.Size(608, 502)
    Me.Controls.Add(Me.pnlCentro)
    Me.Controls.Add(Me.pnlHeader)
    Me.Controls.Add(Me.pnlFooter)
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PC200010"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Lista de Usuarios en el grupo"
    Me.pnlFooter.ResumeLayout(False)
    CType(Me.sbpEsc, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.sbpMensaje, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlCentro.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)

End Sub

End Class
End Namespace
