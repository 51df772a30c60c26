Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileVirtualBook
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
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.btnArchivo = New System.Windows.Forms.Button()
        Me.lblHoja = New System.Windows.Forms.Label()
        Me.cboHoja = New System.Windows.Forms.ComboBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.dgvColumnas = New System.Windows.Forms.DataGridView()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.dlgArchivo = New System.Windows.Forms.OpenFileDialog()
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.txtArchivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArchivo.TabIndex = 0
        '
        'btnArchivo
        '
        Me.btnArchivo.Name = "btnArchivo"
        Me.btnArchivo.Location = New System.Drawing.Point(560, 11)
        Me.btnArchivo.Size = New System.Drawing.Size(28, 22)
        Me.btnArchivo.Text = "..."
        Me.btnArchivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnArchivo.TabIndex = 1
        '
        'lblHoja
        '
        Me.lblHoja.Name = "lblHoja"
        Me.lblHoja.Location = New System.Drawing.Point(12, 43)
        Me.lblHoja.Size = New System.Drawing.Size(100, 18)
        Me.lblHoja.Text = "Hoja:"
        '
        'cboHoja
        '
        Me.cboHoja.Name = "cboHoja"
        Me.cboHoja.Location = New System.Drawing.Point(118, 40)
        Me.cboHoja.Size = New System.Drawing.Size(470, 21)
        Me.cboHoja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHoja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboHoja.TabIndex = 2
        '
        'lblNombre
        '
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Location = New System.Drawing.Point(12, 71)
        Me.lblNombre.Size = New System.Drawing.Size(100, 18)
        Me.lblNombre.Text = "Nombre del book:"
        '
        'txtNombre
        '
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Location = New System.Drawing.Point(118, 68)
        Me.txtNombre.Size = New System.Drawing.Size(470, 20)
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.TabIndex = 3
        '
        'dgvColumnas
        '
        Me.dgvColumnas.Name = "dgvColumnas"
        Me.dgvColumnas.Location = New System.Drawing.Point(12, 98)
        Me.dgvColumnas.Size = New System.Drawing.Size(576, 290)
        Me.dgvColumnas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvColumnas.AllowUserToAddRows = False
        Me.dgvColumnas.AllowUserToDeleteRows = False
        Me.dgvColumnas.TabIndex = 4
        '
        'btnGuardar
        '
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Location = New System.Drawing.Point(422, 396)
        Me.btnGuardar.Size = New System.Drawing.Size(80, 24)
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.TabIndex = 5
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(508, 396)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCerrar.TabIndex = 6
        '
        'dlgArchivo
        '
        Me.dlgArchivo.Filter = "Excel (*.xls;*.xlsx)|*.xls;*.xlsx"
        '
        'frmFileVirtualBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 430)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.dgvColumnas)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblNombre)
        Me.Controls.Add(Me.cboHoja)
        Me.Controls.Add(Me.lblHoja)
        Me.Controls.Add(Me.btnArchivo)
        Me.Controls.Add(Me.txtArchivo)
        Me.Controls.Add(Me.lblArchivo)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmFileVirtualBook"
        Me.Text = "Book virtual de archivo"
        CType(Me.dgvColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblArchivo As System.Windows.Forms.Label
    Friend WithEvents txtArchivo As System.Windows.Forms.TextBox
    Friend WithEvents btnArchivo As System.Windows.Forms.Button
    Friend WithEvents lblHoja As System.Windows.Forms.Label
    Friend WithEvents cboHoja As System.Windows.Forms.ComboBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents dgvColumnas As System.Windows.Forms.DataGridView
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents dlgArchivo As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
