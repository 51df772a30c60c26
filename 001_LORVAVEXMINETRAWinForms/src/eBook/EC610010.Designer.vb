Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC610010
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
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.txtCaption = New System.Windows.Forms.TextBox()
        Me.lblSourceType = New System.Windows.Forms.Label()
        Me.cboSourceType = New System.Windows.Forms.ComboBox()
        Me.lblSourceId = New System.Windows.Forms.Label()
        Me.txtSourceId = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Location = New System.Drawing.Point(12, 15)
        Me.lblCaption.Size = New System.Drawing.Size(100, 18)
        Me.lblCaption.Text = "Título:"
        '
        'txtCaption
        '
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Location = New System.Drawing.Point(118, 12)
        Me.txtCaption.Size = New System.Drawing.Size(290, 20)
        Me.txtCaption.TabIndex = 0
        Me.txtCaption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblSourceType
        '
        Me.lblSourceType.Name = "lblSourceType"
        Me.lblSourceType.Location = New System.Drawing.Point(12, 44)
        Me.lblSourceType.Size = New System.Drawing.Size(100, 18)
        Me.lblSourceType.Text = "Origen:"
        '
        'cboSourceType
        '
        Me.cboSourceType.Name = "cboSourceType"
        Me.cboSourceType.Location = New System.Drawing.Point(118, 41)
        Me.cboSourceType.Size = New System.Drawing.Size(290, 21)
        Me.cboSourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSourceType.TabIndex = 1
        Me.cboSourceType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblSourceId
        '
        Me.lblSourceId.Name = "lblSourceId"
        Me.lblSourceId.Location = New System.Drawing.Point(12, 73)
        Me.lblSourceId.Size = New System.Drawing.Size(100, 18)
        Me.lblSourceId.Text = "Fuente (F4):"
        '
        'txtSourceId
        '
        Me.txtSourceId.Name = "txtSourceId"
        Me.txtSourceId.Location = New System.Drawing.Point(118, 70)
        Me.txtSourceId.Size = New System.Drawing.Size(290, 20)
        Me.txtSourceId.ReadOnly = True
        Me.txtSourceId.TabIndex = 2
        Me.txtSourceId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnAceptar
        '
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(242, 132)
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.TabIndex = 3
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(328, 132)
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.TabIndex = 4
        '
        'EC610010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 170)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.txtSourceId)
        Me.Controls.Add(Me.lblSourceId)
        Me.Controls.Add(Me.cboSourceType)
        Me.Controls.Add(Me.lblSourceType)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.lblCaption)
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "EC610010"
        Me.Text = "Propiedades"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents txtCaption As System.Windows.Forms.TextBox
    Friend WithEvents lblSourceType As System.Windows.Forms.Label
    Friend WithEvents cboSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSourceId As System.Windows.Forms.Label
    Friend WithEvents txtSourceId As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
End Namespace
