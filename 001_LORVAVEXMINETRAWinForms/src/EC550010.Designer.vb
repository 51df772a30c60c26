<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC550010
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
        Me.lblConfiguracion = New System.Windows.Forms.Label()
        Me.nudConfiguracion = New System.Windows.Forms.NumericUpDown()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        CType(Me.nudConfiguracion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblConfiguracion
        '
        Me.lblConfiguracion.Name = "lblConfiguracion"
        Me.lblConfiguracion.Location = New System.Drawing.Point(12, 15)
        Me.lblConfiguracion.Size = New System.Drawing.Size(110, 18)
        Me.lblConfiguracion.Text = "Configuración:"
        '
        'nudConfiguracion
        '
        Me.nudConfiguracion.Name = "nudConfiguracion"
        Me.nudConfiguracion.Location = New System.Drawing.Point(128, 12)
        Me.nudConfiguracion.Size = New System.Drawing.Size(100, 20)
        Me.nudConfiguracion.Maximum = 999999
        '
        'btnImportar
        '
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Location = New System.Drawing.Point(156, 72)
        Me.btnImportar.Size = New System.Drawing.Size(80, 24)
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnBorrar
        '
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Location = New System.Drawing.Point(242, 72)
        Me.btnBorrar.Size = New System.Drawing.Size(80, 24)
        Me.btnBorrar.Text = "Borrar"
        Me.btnBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnCerrar
        '
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Location = New System.Drawing.Point(328, 72)
        Me.btnCerrar.Size = New System.Drawing.Size(80, 24)
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'EC550010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 110)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.nudConfiguracion)
        Me.Controls.Add(Me.lblConfiguracion)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EC550010"
        Me.Text = "Importación encabezado/detalle"
        CType(Me.nudConfiguracion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblConfiguracion As System.Windows.Forms.Label
    Friend WithEvents nudConfiguracion As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
