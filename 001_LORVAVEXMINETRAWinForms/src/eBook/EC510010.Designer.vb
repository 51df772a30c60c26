Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC510010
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
        Me.lblCampos = New System.Windows.Forms.Label()
        Me.lstCampos = New System.Windows.Forms.ListBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.btnQuitar = New System.Windows.Forms.Button()
        Me.lblVariables = New System.Windows.Forms.Label()
        Me.lstVariables = New System.Windows.Forms.ListBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.DsSelectFields11 = New eBook.DsSelectFields1()
        Me.SuspendLayout()
        '
        'lblBook
        '
        Me.lblBook.Name = "lblBook"
        Me.lblBook.Location = New System.Drawing.Point(12, 9)
        Me.lblBook.Size = New System.Drawing.Size(536, 18)
        Me.lblBook.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblCampos
        '
        Me.lblCampos.Name = "lblCampos"
        Me.lblCampos.Location = New System.Drawing.Point(12, 32)
        Me.lblCampos.Size = New System.Drawing.Size(200, 16)
        Me.lblCampos.Text = "Campos de la plantilla:"
        '
        'lstCampos
        '
        Me.lstCampos.Name = "lstCampos"
        Me.lstCampos.Location = New System.Drawing.Point(12, 50)
        Me.lstCampos.Size = New System.Drawing.Size(230, 260)
        Me.lstCampos.TabIndex = 0
        Me.lstCampos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'btnAgregar
        '
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Location = New System.Drawing.Point(252, 120)
        Me.btnAgregar.Size = New System.Drawing.Size(50, 24)
        Me.btnAgregar.Text = ">"
        Me.btnAgregar.TabIndex = 1
        '
        'btnQuitar
        '
        Me.btnQuitar.Name = "btnQuitar"
        Me.btnQuitar.Location = New System.Drawing.Point(252, 150)
        Me.btnQuitar.Size = New System.Drawing.Size(50, 24)
        Me.btnQuitar.Text = "<"
        Me.btnQuitar.TabIndex = 2
        '
        'lblVariables
        '
        Me.lblVariables.Name = "lblVariables"
        Me.lblVariables.Location = New System.Drawing.Point(312, 32)
        Me.lblVariables.Size = New System.Drawing.Size(200, 16)
        Me.lblVariables.Text = "Variables globales del book:"
        '
        'lstVariables
        '
        Me.lstVariables.Name = "lstVariables"
        Me.lstVariables.Location = New System.Drawing.Point(312, 50)
        Me.lstVariables.Size = New System.Drawing.Size(236, 260)
        Me.lstVariables.TabIndex = 3
        Me.lstVariables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnAceptar
        '
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Location = New System.Drawing.Point(382, 324)
        Me.btnAceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAceptar.TabIndex = 4
        '
        'btnCancelar
        '
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Location = New System.Drawing.Point(468, 324)
        Me.btnCancelar.Size = New System.Drawing.Size(80, 24)
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.TabIndex = 5
        '
        'DsSelectFields11
        '
        '
        'EC510010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lstVariables)
        Me.Controls.Add(Me.lblVariables)
        Me.Controls.Add(Me.btnQuitar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.lstCampos)
        Me.Controls.Add(Me.lblCampos)
        Me.Controls.Add(Me.lblBook)
        Me.AcceptButton = Me.btnAceptar
        Me.CancelButton = Me.btnCancelar
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "EC510010"
        Me.Text = "Variables globales"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents lblBook As System.Windows.Forms.Label
    Friend WithEvents lblCampos As System.Windows.Forms.Label
    Friend WithEvents lstCampos As System.Windows.Forms.ListBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents btnQuitar As System.Windows.Forms.Button
    Friend WithEvents lblVariables As System.Windows.Forms.Label
    Friend WithEvents lstVariables As System.Windows.Forms.ListBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents DsSelectFields11 As eBook.DsSelectFields1
End Class
End Namespace
