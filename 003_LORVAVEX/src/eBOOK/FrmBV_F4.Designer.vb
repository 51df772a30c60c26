Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBV_F4
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstbooksvirtuales As System.Windows.Forms.ListBox
    Friend WithEvents lblbasedatos As System.Windows.Forms.Label
    Friend WithEvents lblpassword As System.Windows.Forms.Label
    Friend WithEvents lblserver As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents lbltabla As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Public WithEvents cmbTipoBD As System.Windows.Forms.ComboBox
    Public WithEvents txtusuario As System.Windows.Forms.TextBox
    Public WithEvents txtservidor As System.Windows.Forms.TextBox
    Public WithEvents txtbasedatos As System.Windows.Forms.TextBox
    Public WithEvents txtpassword As System.Windows.Forms.TextBox
    Public WithEvents txttabla As System.Windows.Forms.TextBox

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstbooksvirtuales = New System.Windows.Forms.ListBox()
        Me.cmbTipoBD = New System.Windows.Forms.ComboBox()
        Me.txtusuario = New System.Windows.Forms.TextBox()
        Me.lblbasedatos = New System.Windows.Forms.Label()
        Me.lblpassword = New System.Windows.Forms.Label()
        Me.lblserver = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtservidor = New System.Windows.Forms.TextBox()
        Me.txtbasedatos = New System.Windows.Forms.TextBox()
        Me.txtpassword = New System.Windows.Forms.TextBox()
        Me.lbltabla = New System.Windows.Forms.Label()
        Me.txttabla = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstbooksvirtuales)
        Me.GroupBox4.Controls.Add(Me.cmbTipoBD)
        Me.GroupBox4.Controls.Add(Me.txtusuario)
        Me.GroupBox4.Controls.Add(Me.lblbasedatos)
        Me.GroupBox4.Controls.Add(Me.lblpassword)
        Me.GroupBox4.Controls.Add(Me.lblserver)
        Me.GroupBox4.Controls.Add(Me.lblUsuario)
        Me.GroupBox4.Controls.Add(Me.txtservidor)
        Me.GroupBox4.Controls.Add(Me.txtbasedatos)
        Me.GroupBox4.Controls.Add(Me.txtpassword)
        Me.GroupBox4.Controls.Add(Me.lbltabla)
        Me.GroupBox4.Controls.Add(Me.txttabla)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(424, 221)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        '
        'lstbooksvirtuales
        '
        Me.lstbooksvirtuales.Location = New System.Drawing.Point(8, 13)
        Me.lstbooksvirtuales.Name = "lstbooksvirtuales"
        Me.lstbooksvirtuales.Size = New System.Drawing.Size(152, 199)
        Me.lstbooksvirtuales.TabIndex = 0
        '
        'cmbTipoBD
        '
        Me.cmbTipoBD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoBD.Enabled = False
        Me.cmbTipoBD.Items.AddRange(New Object() {"SQL", "ORACLE", "PROGRESS", "ACCESS"})
        Me.cmbTipoBD.Location = New System.Drawing.Point(168, 184)
        Me.cmbTipoBD.Name = "cmbTipoBD"
        Me.cmbTipoBD.Size = New System.Drawing.Size(120, 21)
        Me.cmbTipoBD.TabIndex = 9
        '
        'txtusuario
        '
        Me.txtusuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtusuario.Enabled = False
        Me.txtusuario.Location = New System.Drawing.Point(168, 112)
        Me.txtusuario.Name = "txtusuario"
        Me.txtusuario.Size = New System.Drawing.Size(120, 20)
        Me.txtusuario.TabIndex = 3
        Me.txtusuario.Text = ""
        '
        'lblbasedatos
        '
        Me.lblbasedatos.Location = New System.Drawing.Point(168, 56)
        Me.lblbasedatos.Name = "lblbasedatos"
        Me.lblbasedatos.Size = New System.Drawing.Size(100, 16)
        Me.lblbasedatos.TabIndex = 14
        Me.lblbasedatos.Text = "Base de datos:"
        '
        'lblpassword
        '
        Me.lblpassword.Location = New System.Drawing.Point(168, 136)
        Me.lblpassword.Name = "lblpassword"
        Me.lblpassword.Size = New System.Drawing.Size(72, 16)
        Me.lblpassword.TabIndex = 18
        Me.lblpassword.Text = "Contraseña:"
        '
        'lblserver
        '
        Me.lblserver.Location = New System.Drawing.Point(168, 16)
        Me.lblserver.Name = "lblserver"
        Me.lblserver.Size = New System.Drawing.Size(56, 16)
        Me.lblserver.TabIndex = 12
        Me.lblserver.Text = "Servidor:"
        '
        'lblUsuario
        '
        Me.lblUsuario.Location = New System.Drawing.Point(168, 96)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(56, 16)
        Me.lblUsuario.TabIndex = 16
        Me.lblUsuario.Text = "Usuario:"
        '
        'txtservidor
        '
        Me.txtservidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtservidor.Enabled = False
        Me.txtservidor.Location = New System.Drawing.Point(168, 32)
        Me.txtservidor.Name = "txtservidor"
        Me.txtservidor.Size = New System.Drawing.Size(120, 20)
        Me.txtservidor.TabIndex = 1
        Me.txtservidor.Text = ""
        '
        'txtbasedatos
        '
        Me.txtbasedatos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtbasedatos.Enabled = False
        Me.txtbasedatos.Location = New System.Drawing.Point(168, 72)
        Me.txtbasedatos.Name = "txtbasedatos"
        Me.txtbasedatos.Size = New System.Drawing.Size(120, 20)
        Me.txtbasedatos.TabIndex = 2
        Me.txtbasedatos.Text = ""
        '
        'txtpassword
        '
        Me.txtpassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpassword.Enabled = False
        Me.txtpassword.Location = New System.Drawing.Point(168, 152)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Size = New System.Drawing.Size(120, 20)
        Me.txtpassword.TabIndex = 4
        Me.txtpassword.Text = ""
        '
        'lbltabla
        '
        Me.lbltabla.Location = New System.Drawing.Point(296, 16)
        Me.lbltabla.Name = "lbltabla"
        Me.lbltabla.Size = New System.Drawing.Size(40, 16)
        Me.lbltabla.TabIndex = 0
        Me.lbltabla.Text = "Tabla:"
        '
        'txttabla
        '
        Me.txttabla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txttabla.Location = New System.Drawing.Point(296, 32)
        Me.txttabla.Name = "txttabla"
        Me.txttabla.Size = New System.Drawing.Size(120, 20)
        Me.txttabla.TabIndex = 5
        Me.txttabla.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btncancelar)
        Me.GroupBox2.Controls.Add(Me.btnaceptar)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(424, 48)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'btncancelar
        '
        Me.btncancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btncancelar.Location = New System.Drawing.Point(352, 16)
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Size = New System.Drawing.Size(64, 24)
        Me.btncancelar.TabIndex = 1
        Me.btncancelar.Text = "Cancelar"
        '
        'btnaceptar
        '
        Me.btnaceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnaceptar.Location = New System.Drawing.Point(288, 16)
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Size = New System.Drawing.Size(64, 24)
        Me.btnaceptar.TabIndex = 0
        Me.btnaceptar.Text = "Aceptar"
        '
        'FrmBV_F4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 280)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmBV_F4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ayuda Books Virtuales"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
