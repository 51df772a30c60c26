Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulas2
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
    Friend WithEvents btncancelar As System.Windows.Forms.Button
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
    Friend WithEvents dgLetras As System.Windows.Forms.DataGrid
    Public WithEvents txtformula As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpBotones As System.Windows.Forms.GroupBox
    Friend WithEvents grpAreaTrabajo As System.Windows.Forms.GroupBox

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFormulas2))
        Me.btncancelar = New System.Windows.Forms.Button
        Me.btnaceptar = New System.Windows.Forms.Button
        Me.dgLetras = New System.Windows.Forms.DataGrid
        Me.txtformula = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpBotones = New System.Windows.Forms.GroupBox
        Me.grpAreaTrabajo = New System.Windows.Forms.GroupBox
        CType(Me.dgLetras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBotones.SuspendLayout()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btncancelar
        '
        Me.btncancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancelar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancelar.Image = CType(resources.GetObject("btncancelar.Image"), System.Drawing.Image)
        Me.btncancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncancelar.Location = New System.Drawing.Point(184, 8)
        Me.btncancelar.Name = "btncancelar"
        Me.btncancelar.Size = New System.Drawing.Size(96, 32)
        Me.btncancelar.TabIndex = 7
        Me.btncancelar.Text = "     &Cancelar"
        '
        'btnaceptar
        '
        Me.btnaceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnaceptar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaceptar.Image = CType(resources.GetObject("btnaceptar.Image"), System.Drawing.Image)
        Me.btnaceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaceptar.Location = New System.Drawing.Point(80, 8)
        Me.btnaceptar.Name = "btnaceptar"
        Me.btnaceptar.Size = New System.Drawing.Size(96, 32)
        Me.btnaceptar.TabIndex = 6
        Me.btnaceptar.Text = "      &Aceptar"
        '
        'dgLetras
        '
        Me.dgLetras.AlternatingBackColor = System.Drawing.Color.GhostWhite
        Me.dgLetras.BackColor = System.Drawing.Color.GhostWhite
        Me.dgLetras.BackgroundColor = System.Drawing.Color.Lavender
        Me.dgLetras.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgLetras.CaptionBackColor = System.Drawing.Color.RoyalBlue
        Me.dgLetras.CaptionForeColor = System.Drawing.Color.White
        Me.dgLetras.CaptionVisible = False
        Me.dgLetras.DataMember = ""
        Me.dgLetras.FlatMode = True
        Me.dgLetras.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dgLetras.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgLetras.GridLineColor = System.Drawing.Color.RoyalBlue
        Me.dgLetras.HeaderBackColor = System.Drawing.Color.MidnightBlue
        Me.dgLetras.HeaderFont = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.dgLetras.HeaderForeColor = System.Drawing.Color.Lavender
        Me.dgLetras.LinkColor = System.Drawing.Color.Teal
        Me.dgLetras.Location = New System.Drawing.Point(8, 8)
        Me.dgLetras.Name = "dgLetras"
        Me.dgLetras.ParentRowsBackColor = System.Drawing.Color.Lavender
        Me.dgLetras.ParentRowsForeColor = System.Drawing.Color.MidnightBlue
        Me.dgLetras.ReadOnly = True
        Me.dgLetras.SelectionBackColor = System.Drawing.Color.Teal
        Me.dgLetras.SelectionForeColor = System.Drawing.Color.PaleGreen
        Me.dgLetras.Size = New System.Drawing.Size(272, 176)
        Me.dgLetras.TabIndex = 8
        '
        'txtformula
        '
        Me.txtformula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtformula.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtformula.Location = New System.Drawing.Point(64, 188)
        Me.txtformula.MaxLength = 100
        Me.txtformula.Name = "txtformula"
        Me.txtformula.Size = New System.Drawing.Size(208, 20)
        Me.txtformula.TabIndex = 5
        Me.txtformula.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Fórmula:"
        '
        'grpBotones
        '
        Me.grpBotones.Controls.Add(Me.btnaceptar)
        Me.grpBotones.Controls.Add(Me.btncancelar)
        Me.grpBotones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpBotones.Location = New System.Drawing.Point(0, 216)
        Me.grpBotones.Name = "grpBotones"
        Me.grpBotones.Size = New System.Drawing.Size(284, 48)
        Me.grpBotones.TabIndex = 9
        Me.grpBotones.TabStop = False
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Controls.Add(Me.txtformula)
        Me.grpAreaTrabajo.Controls.Add(Me.dgLetras)
        Me.grpAreaTrabajo.Controls.Add(Me.Label1)
        Me.grpAreaTrabajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(0, 0)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(284, 216)
        Me.grpAreaTrabajo.TabIndex = 0
        Me.grpAreaTrabajo.TabStop = False
        '
        'frmFormulas2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btncancelar
        Me.ClientSize = New System.Drawing.Size(284, 264)
        Me.Controls.Add(Me.grpAreaTrabajo)
        Me.Controls.Add(Me.grpBotones)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFormulas2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EBook"
        CType(Me.dgLetras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBotones.ResumeLayout(False)
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
