<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelecPeriod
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
        Me.lblMes = New System.Windows.Forms.Label()
        Me.cboMes = New System.Windows.Forms.ComboBox()
        Me.lblAnio = New System.Windows.Forms.Label()
        Me.nudAnio = New System.Windows.Forms.NumericUpDown()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMes
        '
        Me.lblMes.Name = "lblMes"
        Me.lblMes.Location = New System.Drawing.Point(12, 15)
        Me.lblMes.Size = New System.Drawing.Size(60, 20)
        Me.lblMes.Text = "Mes:"
        '
        'cboMes
        '
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Location = New System.Drawing.Point(80, 12)
        Me.cboMes.Size = New System.Drawing.Size(160, 21)
        Me.cboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMes.TabIndex = 0
        '
        'lblAnio
        '
        Me.lblAnio.Name = "lblAnio"
        Me.lblAnio.Location = New System.Drawing.Point(12, 45)
        Me.lblAnio.Size = New System.Drawing.Size(60, 20)
        Me.lblAnio.Text = "Año:"
        '
        'nudAnio
        '
        Me.nudAnio.Name = "nudAnio"
        Me.nudAnio.Location = New System.Drawing.Point(80, 42)
        Me.nudAnio.Size = New System.Drawing.Size(80, 20)
        Me.nudAnio.Minimum = 1900
        Me.nudAnio.Maximum = 9999
        Me.nudAnio.Value = 2000
        Me.nudAnio.TabIndex = 1
        '
        'btnAceptar
        '
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(76, 84)
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.TabIndex = 2
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(164, 84)
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.TabIndex = 3
        '
        'frmSelecPeriod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 120)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.nudAnio)
        Me.Controls.Add(Me.lblAnio)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.lblMes)
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmSelecPeriod"
        Me.Text = "Periodo"
        CType(Me.nudAnio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblMes As System.Windows.Forms.Label
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents lblAnio As System.Windows.Forms.Label
    Friend WithEvents nudAnio As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
