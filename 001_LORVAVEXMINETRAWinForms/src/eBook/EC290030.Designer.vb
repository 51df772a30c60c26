Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC290030
    Inherits System.Windows.Forms.Form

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
        Me.pnlServidor = New System.Windows.Forms.Panel()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.lblBase = New System.Windows.Forms.Label()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.pnlArchivo = New System.Windows.Forms.Panel()
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.btnArchivo = New System.Windows.Forms.Button()
        Me.pnlDatos = New System.Windows.Forms.Panel()
        Me.lblTabla = New System.Windows.Forms.Label()
        Me.cboTabla = New System.Windows.Forms.ComboBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.dgvColumnas = New System.Windows.Forms.DataGridView()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.dlgArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.pnlServidor.SuspendLayout()
        Me.pnlArchivo.SuspendLayout()
        Me.pnlDatos.SuspendLayout()
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlServidor
        '
        Me.pnlServidor.Name = "pnlServidor"
        Me.pnlServidor.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlServidor.Size = New System.Drawing.Size(600, 121)
        Me.pnlServidor.TabIndex = 0
        Me.pnlServidor.Controls.Add(Me.btnConectar)
        Me.pnlServidor.Controls.Add(Me.txtPassword)
        Me.pnlServidor.Controls.Add(Me.lblPassword)
        Me.pnlServidor.Controls.Add(Me.txtUsuario)
        Me.pnlServidor.Controls.Add(Me.lblUsuario)
        Me.pnlServidor.Controls.Add(Me.txtBase)
        Me.pnlServidor.Controls.Add(Me.lblBase)
        Me.pnlServidor.Controls.Add(Me.txtServidor)
        Me.pnlServidor.Controls.Add(Me.lblServidor)
        '
        'lblServidor
        '
        Me.lblServidor.Name = "lblServidor"
        Me.lblServidor.Location = New System.Drawing.Point(12, 15)
        Me.lblServidor.Size = New System.Drawing.Size(100, 18)
        Me.lblServidor.Text = "Servidor:"
        '
        'txtServidor
        '
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Location = New System.Drawing.Point(118, 12)
        Me.txtServidor.Size = New System.Drawing.Size(470, 20)
        Me.txtServidor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtServidor.TabIndex = 0
        '
        'lblBase
        '
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Location = New System.Drawing.Point(12, 43)
        Me.lblBase.Size = New System.Drawing.Size(100, 18)
        Me.lblBase.Text = "Base de datos:"
        '
        'txtBase
        '
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Location = New System.Drawing.Point(118, 40)
        Me.txtBase.Size = New System.Drawing.Size(470, 20)
        Me.txtBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBase.TabIndex = 1
        '
        'lblUsuario
        '
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Location = New System.Drawing.Point(12, 71)
        Me.lblUsuario.Size = New System.Drawing.Size(100, 18)
        Me.lblUsuario.Text = "Usuario:"
        '
        'txtUsuario
        '
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Location = New System.Drawing.Point(118, 68)
        Me.txtUsuario.Size = New System.Drawing.Size(200, 20)
        Me.txtUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsuario.TabIndex = 2
        '
        'lblPassword
        '
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Location = New System.Drawing.Point(12, 99)
        Me.lblPassword.Size = New System.Drawing.Size(100, 18)
        Me.lblPassword.Text = "Contraseña:"
        '
        'txtPassword
        '
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Location = New System.Drawing.Point(118, 96)
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtPassword.TabIndex = 3
        '
        'btnConectar
        '
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Location = New System.Drawing.Point(508, 95)
        Me.btnConectar.Size = New System.Drawing.Size(80, 22)
        Me.btnConectar.Text = "Conectar"
        Me.btnConectar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConectar.TabIndex = 4
        '
        'pnlArchivo
        '
        Me.pnlArchivo.Name = "pnlArchivo"
        Me.pnlArchivo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlArchivo.Size = New System.Drawing.Size(600, 37)
        Me.pnlArchivo.TabIndex = 1
        Me.pnlArchivo.Controls.Add(Me.btnArchivo)
        Me.pnlArchivo.Controls.Add(Me.txtArchivo)
        Me.pnlArchivo.Controls.Add(Me.lblArchivo)
        '
        'lblArchivo
        '
        Me.lblArchivo.Name = "lblArchivo"
        Me.lblArchivo.Location = New System.Drawing.Point(12, 15)
        Me.lblArchivo.Size = New System.Drawing.Size(100, 18)
        Me.lblArchivo.Text = "Archivo:"
        '
        'txtArchivo
        '
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Location = New System.Drawing.Point(118, 12)
        Me.txtArchivo.Size = New System.Drawing.Size(436, 20)
        Me.txtArchivo.TabIndex = 0
        Me.txtArchivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnArchivo
        '
        Me.btnArchivo.Name = "btnArchivo"
        Me.btnArchivo.Location = New System.Drawing.Point(560, 11)
        Me.btnArchivo.Size = New System.Drawing.Size(28, 22)
        Me.btnArchivo.Text = "..."
        Me.btnArchivo.TabIndex = 1
        Me.btnArchivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'pnlDatos
        '
        Me.pnlDatos.Name = "pnlDatos"
        Me.pnlDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDatos.Size = New System.Drawing.Size(600, 393)
        Me.pnlDatos.TabIndex = 2
        Me.pnlDatos.Controls.Add(Me.btnCerrar)
        Me.pnlDatos.Controls.Add(Me.btnGuardar)
        Me.pnlDatos.Controls.Add(Me.dgvColumnas)
        Me.pnlDatos.Controls.Add(Me.txtNombre)
        Me.pnlDatos.Controls.Add(Me.lblNombre)
        Me.pnlDatos.Controls.Add(Me.cboTabla)
        Me.pnlDatos.Controls.Add(Me.lblTabla)
        '
        'lblTabla
        '
        Me.lblTabla.Name = "lblTabla"
        Me.lblTabla.Location = New System.Drawing.Point(12, 6)
        Me.lblTabla.Size = New System.Drawing.Size(100, 18)
        Me.lblTabla.Text = "Tabla:"
        '
        'cboTabla
        '
        Me.cboTabla.Name = "cboTabla"
        Me.cboTabla.Location = New System.Drawing.Point(118, 3)
        Me.cboTabla.Size = New System.Drawing.Size(470, 21)
        Me.cboTabla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTabla.TabIndex = 0
        Me.cboTabla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblNombre
        '
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Location = New System.Drawing.Point(12, 34)
        Me.lblNombre.Size = New System.Drawing.Size(100, 18)
        Me.lblNombre.Text = "Nombre del book:"
        '
        'txtNombre
        '
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(118, 31)
        Me.txtNombre.Size = New System.Drawing.Size(470, 20)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'dgvColumnas
        '
        Me.dgvColumnas.Name = "dgvColumnas"
        Me.dgvColumnas.Location = New System.Drawing.Point(12, 61)
        Me.dgvColumnas.Size = New System.Drawing.Size(576, 290)
        Me.dgvColumnas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvColumnas.AllowUserToAddRows = False
        Me.dgvColumnas.AllowUserToDeleteRows = False
        Me.dgvColumnas.TabIndex = 2
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Location = New System.Drawing.Point(422, 359)
        Me.btnGuardar.Size = New System.Drawing.Size(80, 24)
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.TabIndex = 3
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(508, 359)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.TabIndex = 4
        '
        'dlgArchivo
        '
        Me.dlgArchivo.Filter = "MS Access (*.mdb;*.accdb)|*.mdb;*.accdb"
        '
        'EC290030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.pnlDatos)
        Me.Controls.Add(Me.pnlArchivo)
        Me.Controls.Add(Me.pnlServidor)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EC290030"
        Me.Text = "Book virtual de MS Access"
        Me.pnlServidor.ResumeLayout(False)
        Me.pnlServidor.PerformLayout()
        Me.pnlArchivo.ResumeLayout(False)
        Me.pnlArchivo.PerformLayout()
        Me.pnlDatos.ResumeLayout(False)
        Me.pnlDatos.PerformLayout()
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents pnlServidor As System.Windows.Forms.Panel
    Friend WithEvents lblServidor As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents lblBase As System.Windows.Forms.Label
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents pnlArchivo As System.Windows.Forms.Panel
    Friend WithEvents lblArchivo As System.Windows.Forms.Label
    Friend WithEvents txtArchivo As System.Windows.Forms.TextBox
    Friend WithEvents btnArchivo As System.Windows.Forms.Button
    Friend WithEvents pnlDatos As System.Windows.Forms.Panel
    Friend WithEvents lblTabla As System.Windows.Forms.Label
    Friend WithEvents cboTabla As System.Windows.Forms.ComboBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents dgvColumnas As System.Windows.Forms.DataGridView
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents dlgArchivo As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
