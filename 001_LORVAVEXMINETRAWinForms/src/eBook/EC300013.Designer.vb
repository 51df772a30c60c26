Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC300013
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
        Me.lblBook = New System.Windows.Forms.Label()
        Me.txtBook = New System.Windows.Forms.TextBox()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBook
        '
        Me.lblBook.Name = "lblBook"
        Me.lblBook.Location = New System.Drawing.Point(12, 15)
        Me.lblBook.Size = New System.Drawing.Size(110, 18)
        Me.lblBook.Text = "Book virtual (F4):"
        '
        'txtBook
        '
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Location = New System.Drawing.Point(128, 12)
        Me.txtBook.Size = New System.Drawing.Size(280, 20)
        Me.txtBook.ReadOnly = True
        Me.txtBook.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnActualizar
        '
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Location = New System.Drawing.Point(242, 72)
        Me.btnActualizar.Size = New System.Drawing.Size(80, 24)
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        'EC300013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 110)
        Me.Controls.Add(Me.btnCerrar)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.txtBook)
        Me.Controls.Add(Me.lblBook)
        Me.CancelButton = Me.btnCerrar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "EC300013"
        Me.Text = "Actualizar book virtual"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblBook As System.Windows.Forms.Label
    Friend WithEvents txtBook As System.Windows.Forms.TextBox
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
End Namespace
