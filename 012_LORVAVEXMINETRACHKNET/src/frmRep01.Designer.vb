<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRep01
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtRep As System.Windows.Forms.TextBox
    Friend WithEvents btnRep5 As System.Windows.Forms.Button
    Friend WithEvents btnRep4 As System.Windows.Forms.Button
    Friend WithEvents btnRep3 As System.Windows.Forms.Button
    Friend WithEvents btnRep2 As System.Windows.Forms.Button
    Friend WithEvents btnRep1 As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnRep6 As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRep01))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnRep6 = New System.Windows.Forms.Button
        Me.btnRep5 = New System.Windows.Forms.Button
        Me.btnRep4 = New System.Windows.Forms.Button
        Me.btnRep3 = New System.Windows.Forms.Button
        Me.btnRep2 = New System.Windows.Forms.Button
        Me.btnRep1 = New System.Windows.Forms.Button
        Me.btnsalir = New System.Windows.Forms.Button
        Me.txtRep = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.txtRep)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 556)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnRep6)
        Me.Panel3.Controls.Add(Me.btnRep5)
        Me.Panel3.Controls.Add(Me.btnRep4)
        Me.Panel3.Controls.Add(Me.btnRep3)
        Me.Panel3.Controls.Add(Me.btnRep2)
        Me.Panel3.Controls.Add(Me.btnRep1)
        Me.Panel3.Controls.Add(Me.btnsalir)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 502)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(784, 54)
        Me.Panel3.TabIndex = 6
        '
        'btnRep6
        '
        Me.btnRep6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep6.Location = New System.Drawing.Point(333, 6)
        Me.btnRep6.Name = "btnRep6"
        Me.btnRep6.Size = New System.Drawing.Size(120, 40)
        Me.btnRep6.TabIndex = 12
        Me.btnRep6.Text = "Actividad Reciente (detallado)"
        '
        'btnRep5
        '
        Me.btnRep5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep5.Location = New System.Drawing.Point(252, 6)
        Me.btnRep5.Name = "btnRep5"
        Me.btnRep5.Size = New System.Drawing.Size(120, 40)
        Me.btnRep5.TabIndex = 11
        Me.btnRep5.Text = "Actividad Reciente (condensado)"
        '
        'btnRep4
        '
        Me.btnRep4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep4.Location = New System.Drawing.Point(198, 6)
        Me.btnRep4.Name = "btnRep4"
        Me.btnRep4.Size = New System.Drawing.Size(120, 40)
        Me.btnRep4.TabIndex = 10
        Me.btnRep4.Text = "Detallado por Patrocinador"
        '
        'btnRep3
        '
        Me.btnRep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep3.Location = New System.Drawing.Point(132, 6)
        Me.btnRep3.Name = "btnRep3"
        Me.btnRep3.Size = New System.Drawing.Size(120, 40)
        Me.btnRep3.TabIndex = 9
        Me.btnRep3.Text = "Condensado por Patrocinador"
        '
        'btnRep2
        '
        Me.btnRep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep2.Location = New System.Drawing.Point(83, 6)
        Me.btnRep2.Name = "btnRep2"
        Me.btnRep2.Size = New System.Drawing.Size(120, 40)
        Me.btnRep2.TabIndex = 8
        Me.btnRep2.Text = "Detallado de Licencias"
        '
        'btnRep1
        '
        Me.btnRep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRep1.Location = New System.Drawing.Point(30, 6)
        Me.btnRep1.Name = "btnRep1"
        Me.btnRep1.Size = New System.Drawing.Size(120, 40)
        Me.btnRep1.TabIndex = 7
        Me.btnRep1.Text = "Condensado de Licencias"
        '
        'btnsalir
        '
        Me.btnsalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnsalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsalir.Image = CType(resources.GetObject("btnsalir.Image"), System.Drawing.Image)
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(450, 6)
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(120, 40)
        Me.btnsalir.TabIndex = 6
        Me.btnsalir.Text = "&Salir"
        '
        'txtRep
        '
        Me.txtRep.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRep.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRep.ForeColor = System.Drawing.Color.Yellow
        Me.txtRep.Location = New System.Drawing.Point(31, 56)
        Me.txtRep.Multiline = True
        Me.txtRep.Name = "txtRep"
        Me.txtRep.ReadOnly = True
        Me.txtRep.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRep.Size = New System.Drawing.Size(572, 356)
        Me.txtRep.TabIndex = 2
        Me.txtRep.TabStop = False
        Me.txtRep.Text = ""
        Me.txtRep.WordWrap = False
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 32)
        Me.Panel2.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(782, 30)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "REPORTES DE LICENCIAS"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRep01
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 556)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmRep01"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reportes de Licencias"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
