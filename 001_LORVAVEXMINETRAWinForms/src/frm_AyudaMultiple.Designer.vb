<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AyudaMultiple
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpAreaTrabajo As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnDesSelect As System.Windows.Forms.Button
    Friend WithEvents lsvAyuda As System.Windows.Forms.ListView
    Friend WithEvents grbBotones As System.Windows.Forms.GroupBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Stabar As System.Windows.Forms.StatusBar
    Friend WithEvents stabpnl1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stabarpnl2 As System.Windows.Forms.StatusBarPanel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AyudaMultiple))
        Me.grpAreaTrabajo = New System.Windows.Forms.GroupBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnDesSelect = New System.Windows.Forms.Button()
        Me.lsvAyuda = New System.Windows.Forms.ListView()
        Me.grbBotones = New System.Windows.Forms.GroupBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Stabar = New System.Windows.Forms.StatusBar()
        Me.stabpnl1 = New System.Windows.Forms.StatusBarPanel()
        Me.stabarpnl2 = New System.Windows.Forms.StatusBarPanel()
        Me.grpAreaTrabajo.SuspendLayout()
        Me.grbBotones.SuspendLayout()
        CType(Me.stabpnl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stabarpnl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpAreaTrabajo
        '
        Me.grpAreaTrabajo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAreaTrabajo.Controls.Add(Me.btnSelect)
        Me.grpAreaTrabajo.Controls.Add(Me.btnDesSelect)
        Me.grpAreaTrabajo.Controls.Add(Me.lsvAyuda)
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(8, 8)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(408, 272)
        Me.grpAreaTrabajo.TabIndex = 3
        Me.grpAreaTrabajo.TabStop = False
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSelect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(16, 240)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(192, 24)
        Me.btnSelect.TabIndex = 2
        Me.btnSelect.Text = "Seleccionar Todo"
        '
        'btnDesSelect
        '
        Me.btnDesSelect.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDesSelect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDesSelect.Location = New System.Drawing.Point(216, 240)
        Me.btnDesSelect.Name = "btnDesSelect"
        Me.btnDesSelect.Size = New System.Drawing.Size(184, 24)
        Me.btnDesSelect.TabIndex = 1
        Me.btnDesSelect.Text = "Deseleccionar Todo"
        '
        'lsvAyuda
        '
        Me.lsvAyuda.AllowColumnReorder = True
        Me.lsvAyuda.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvAyuda.CheckBoxes = True
        Me.lsvAyuda.FullRowSelect = True
        Me.lsvAyuda.Location = New System.Drawing.Point(8, 16)
        Me.lsvAyuda.Name = "lsvAyuda"
        Me.lsvAyuda.Size = New System.Drawing.Size(392, 216)
        Me.lsvAyuda.TabIndex = 0
        Me.lsvAyuda.UseCompatibleStateImageBehavior = False
        Me.lsvAyuda.View = System.Windows.Forms.View.Details
        '
        'grbBotones
        '
        Me.grbBotones.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbBotones.Controls.Add(Me.btnAceptar)
        Me.grbBotones.Controls.Add(Me.btnCancelar)
        Me.grbBotones.Location = New System.Drawing.Point(8, 280)
        Me.grbBotones.Name = "grbBotones"
        Me.grbBotones.Size = New System.Drawing.Size(408, 56)
        Me.grbBotones.TabIndex = 2
        Me.grbBotones.TabStop = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Image = CType(resources.GetObject("btnAceptar.Image"), System.Drawing.Image)
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptar.Location = New System.Drawing.Point(184, 16)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(104, 32)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "      &Aceptar"
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(296, 16)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(104, 32)
        Me.btnCancelar.TabIndex = 0
        Me.btnCancelar.Text = "     &Cancelar"
        '
        'Stabar
        '
        Me.Stabar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stabar.Location = New System.Drawing.Point(0, 340)
        Me.Stabar.Name = "Stabar"
        Me.Stabar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.stabpnl1, Me.stabarpnl2})
        Me.Stabar.ShowPanels = True
        Me.Stabar.Size = New System.Drawing.Size(424, 24)
        Me.Stabar.TabIndex = 4
        '
        'stabpnl1
        '
        Me.stabpnl1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.stabpnl1.Name = "stabpnl1"
        Me.stabpnl1.Text = "<ESC> Menu Anterior"
        Me.stabpnl1.Width = 131
        '
        'stabarpnl2
        '
        Me.stabarpnl2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.stabarpnl2.Name = "stabarpnl2"
        Me.stabarpnl2.Width = 276
        '
        'frm_AyudaMultiple
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(424, 364)
        Me.Controls.Add(Me.Stabar)
        Me.Controls.Add(Me.grpAreaTrabajo)
        Me.Controls.Add(Me.grbBotones)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_AyudaMultiple"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EBook"
        Me.grpAreaTrabajo.ResumeLayout(False)
        Me.grbBotones.ResumeLayout(False)
        CType(Me.stabpnl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stabarpnl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
