<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SP130011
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
        Me.lblBase = New System.Windows.Forms.Label()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.lblArchivo = New System.Windows.Forms.Label()
        Me.txtArchivo = New System.Windows.Forms.TextBox()
        Me.btnArchivo = New System.Windows.Forms.Button()
        Me.lblDirectorio = New System.Windows.Forms.Label()
        Me.txtDirectorio = New System.Windows.Forms.TextBox()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.dlgArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lblBase
        '
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Location = New System.Drawing.Point(12, 15)
        Me.lblBase.Size = New System.Drawing.Size(110, 20)
        Me.lblBase.Text = "Base de datos:"
        '
        'txtBase
        '
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Location = New System.Drawing.Point(128, 12)
        Me.txtBase.Size = New System.Drawing.Size(320, 20)
        Me.txtBase.TabIndex = 0
        Me.txtBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblArchivo
        '
        Me.lblArchivo.Name = "lblArchivo"
        Me.lblArchivo.Location = New System.Drawing.Point(12, 45)
        Me.lblArchivo.Size = New System.Drawing.Size(110, 20)
        Me.lblArchivo.Text = "Archivo (.bak):"
        '
        'txtArchivo
        '
        Me.txtArchivo.Name = "txtArchivo"
        Me.txtArchivo.Location = New System.Drawing.Point(128, 42)
        Me.txtArchivo.Size = New System.Drawing.Size(290, 20)
        Me.txtArchivo.TabIndex = 1
        Me.txtArchivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnArchivo
        '
        Me.btnArchivo.Name = "btnArchivo"
        Me.btnArchivo.Location = New System.Drawing.Point(422, 41)
        Me.btnArchivo.Size = New System.Drawing.Size(26, 22)
        Me.btnArchivo.Text = "..."
        Me.btnArchivo.TabIndex = 2
        Me.btnArchivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblDirectorio
        '
        Me.lblDirectorio.Name = "lblDirectorio"
        Me.lblDirectorio.Location = New System.Drawing.Point(12, 75)
        Me.lblDirectorio.Size = New System.Drawing.Size(110, 20)
        Me.lblDirectorio.Text = "Restaurar en:"
        '
        'txtDirectorio
        '
        Me.txtDirectorio.Name = "txtDirectorio"
        Me.txtDirectorio.Location = New System.Drawing.Point(128, 72)
        Me.txtDirectorio.Size = New System.Drawing.Size(320, 20)
        Me.txtDirectorio.TabIndex = 3
        Me.txtDirectorio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Location = New System.Drawing.Point(282, 130)
        Me.btnRestaurar.Size = New System.Drawing.Size(80, 24)
        Me.btnRestaurar.Text = "Restaurar"
        Me.btnRestaurar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(368, 130)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'dlgArchivo
        '
        Me.dlgArchivo.Filter = "Respaldo (*.bak)|*.bak|Todos (*.*)|*.*"
        '
        'SP130011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 170)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnRestaurar)
        Me.Controls.Add(Me.txtDirectorio)
        Me.Controls.Add(Me.lblDirectorio)
        Me.Controls.Add(Me.btnArchivo)
        Me.Controls.Add(Me.txtArchivo)
        Me.Controls.Add(Me.lblArchivo)
        Me.Controls.Add(Me.txtBase)
        Me.Controls.Add(Me.lblBase)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "SP130011"
        Me.Text = "Restaurar respaldo"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblBase As System.Windows.Forms.Label
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents lblArchivo As System.Windows.Forms.Label
    Friend WithEvents txtArchivo As System.Windows.Forms.TextBox
    Friend WithEvents btnArchivo As System.Windows.Forms.Button
    Friend WithEvents lblDirectorio As System.Windows.Forms.Label
    Friend WithEvents txtDirectorio As System.Windows.Forms.TextBox
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents dlgArchivo As System.Windows.Forms.OpenFileDialog
End Class
