Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BooksVirtuales
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblServidor = New System.Windows.Forms.Label()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.lblBase = New System.Windows.Forms.Label()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.lblTabla = New System.Windows.Forms.Label()
        Me.cboTabla = New System.Windows.Forms.ComboBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.dgvColumnas = New System.Windows.Forms.DataGridView()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'lblTabla
        '
        Me.lblTabla.Name = "lblTabla"
        Me.lblTabla.Location = New System.Drawing.Point(12, 127)
        Me.lblTabla.Size = New System.Drawing.Size(100, 18)
        Me.lblTabla.Text = "Tabla:"
        '
        'cboTabla
        '
        Me.cboTabla.Name = "cboTabla"
        Me.cboTabla.Location = New System.Drawing.Point(118, 124)
        Me.cboTabla.Size = New System.Drawing.Size(470, 21)
        Me.cboTabla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTabla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTabla.TabIndex = 5
        '
        'lblNombre
        '
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Location = New System.Drawing.Point(12, 155)
        Me.lblNombre.Size = New System.Drawing.Size(100, 18)
        Me.lblNombre.Text = "Nombre del book:"
        '
        'txtNombre
        '
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(118, 152)
        Me.txtNombre.Size = New System.Drawing.Size(470, 20)
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.TabIndex = 6
        '
        'dgvColumnas
        '
        Me.dgvColumnas.Name = "dgvColumnas"
        Me.dgvColumnas.Location = New System.Drawing.Point(12, 182)
        Me.dgvColumnas.Size = New System.Drawing.Size(576, 206)
        Me.dgvColumnas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvColumnas.AllowUserToAddRows = False
        Me.dgvColumnas.AllowUserToDeleteRows = False
        Me.dgvColumnas.TabIndex = 7
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Location = New System.Drawing.Point(422, 396)
        Me.btnGuardar.Size = New System.Drawing.Size(80, 24)
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.TabIndex = 8
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(508, 396)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.TabIndex = 9
        '
        'frm_BooksVirtuales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.dgvColumnas)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.cboTabla)
        Me.Controls.Add(Me.lblTabla)
        Me.Controls.Add(Me.btnConectar)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.txtBase)
        Me.Controls.Add(Me.lblBase)
        Me.Controls.Add(Me.txtServidor)
        Me.Controls.Add(Me.lblServidor)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frm_BooksVirtuales"
        Me.Text = "Book virtual de SQL Server"
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblServidor As System.Windows.Forms.Label
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents lblBase As System.Windows.Forms.Label
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents lblTabla As System.Windows.Forms.Label
    Friend WithEvents cboTabla As System.Windows.Forms.ComboBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents dgvColumnas As System.Windows.Forms.DataGridView
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
End Namespace
