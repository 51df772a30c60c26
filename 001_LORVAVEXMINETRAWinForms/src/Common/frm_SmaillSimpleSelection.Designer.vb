Namespace Common
Partial Public Class frm_SmaillSimpleSelection
  Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Public WithEvents lstOptions As System.Windows.Forms.ListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_SmaillSimpleSelection))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.btnAceptar = New System.Windows.Forms.Button()
    Me.lstOptions = New System.Windows.Forms.ListBox()
    Me.btnSalir = New System.Windows.Forms.Button()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Panel1.BackColor = System.Drawing.SystemColors.Window
    Me.Panel1.Controls.Add(Me.btnAceptar)
    Me.Panel1.Location = New System.Drawing.Point(8, 208)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(232, 40)
    Me.Panel1.TabIndex = 1
    '
    'btnAceptar
    '
    Me.btnAceptar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
    Me.btnAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnAceptar.Location = New System.Drawing.Point(72, 8)
    Me.btnAceptar.Name = "btnAceptar"
    Me.btnAceptar.Size = New System.Drawing.Size(88, 24)
    Me.btnAceptar.TabIndex = 0
    Me.btnAceptar.Text = "&Aceptar"
    '
    'lstOptions
    '
    Me.lstOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lstOptions.ItemHeight = 14
    Me.lstOptions.Location = New System.Drawing.Point(8, 8)
    Me.lstOptions.Name = "lstOptions"
    Me.lstOptions.Size = New System.Drawing.Size(232, 200)
    Me.lstOptions.TabIndex = 0
    '
    'btnSalir
    '
    Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnSalir.Location = New System.Drawing.Point(120, 144)
    Me.btnSalir.Name = "btnSalir"
    Me.btnSalir.Size = New System.Drawing.Size(88, 24)
    Me.btnSalir.TabIndex = 2
    Me.btnSalir.Text = "btnSalir"
    '
    'frm_SmaillSimpleSelection
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.CancelButton = Me.btnSalir
    Me.ClientSize = New System.Drawing.Size(248, 260)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.lstOptions)
    Me.Controls.Add(Me.btnSalir)
    Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frm_SmaillSimpleSelection"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "SimpleSelection"
    Me.Panel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
