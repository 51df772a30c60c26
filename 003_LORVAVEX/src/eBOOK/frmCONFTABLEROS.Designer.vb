Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCONFTABLEROS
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
        Me.dgvTableros = New System.Windows.Forms.DataGridView()
        Me.dgvTablero = New System.Windows.Forms.DataGridView()
        Me.btnAbrir = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        CType(Me.dgvTableros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTablero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvTableros
        '
        Me.dgvTableros.Name = "dgvTableros"
        Me.dgvTableros.Location = New System.Drawing.Point(12, 12)
        Me.dgvTableros.Size = New System.Drawing.Size(576, 180)
        Me.dgvTableros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTableros.AllowUserToAddRows = False
        Me.dgvTableros.AllowUserToDeleteRows = False
        Me.dgvTableros.ReadOnly = True
        Me.dgvTableros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTableros.TabIndex = 0
        '
        'dgvTablero
        '
        Me.dgvTablero.Name = "dgvTablero"
        Me.dgvTablero.Location = New System.Drawing.Point(12, 198)
        Me.dgvTablero.Size = New System.Drawing.Size(576, 190)
        Me.dgvTablero.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTablero.AllowUserToAddRows = False
        Me.dgvTablero.ReadOnly = True
        Me.dgvTablero.TabIndex = 1
        '
        'btnAbrir
        '
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Location = New System.Drawing.Point(422, 396)
        Me.btnAbrir.Size = New System.Drawing.Size(80, 24)
        Me.btnAbrir.Text = "Abrir"
        Me.btnAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbrir.TabIndex = 2
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(508, 396)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.TabIndex = 3
        '
        'frmCONFTABLEROS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnAbrir)
        Me.Controls.Add(Me.dgvTablero)
        Me.Controls.Add(Me.dgvTableros)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmCONFTABLEROS"
        Me.Text = "Configuración de tableros"
        CType(Me.dgvTableros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTablero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents dgvTableros As System.Windows.Forms.DataGridView
    Friend WithEvents dgvTablero As System.Windows.Forms.DataGridView
    Friend WithEvents btnAbrir As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
End Namespace
