<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ER200010
    Inherits MINETRA.WinForms.frm_eBook_Grl2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ER200010))
        Me.rdbBasic = New System.Windows.Forms.RadioButton
        Me.rdbAdvanced = New System.Windows.Forms.RadioButton
        Me.lblBasic = New System.Windows.Forms.Label
        Me.lblAdvanced = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlPantalla.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(577, 28)
        Me.lblTitle.Text = "¿COMO DESEA EDITAR EL REPORTE?"
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.btnCancel)
        Me.pnlPantalla.Controls.Add(Me.btnOk)
        Me.pnlPantalla.Controls.Add(Me.lblAdvanced)
        Me.pnlPantalla.Controls.Add(Me.lblBasic)
        Me.pnlPantalla.Controls.Add(Me.rdbAdvanced)
        Me.pnlPantalla.Controls.Add(Me.rdbBasic)
        Me.pnlPantalla.Size = New System.Drawing.Size(596, 241)
        '
        'rdbBasic
        '
        Me.rdbBasic.AutoSize = True
        Me.rdbBasic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbBasic.Location = New System.Drawing.Point(44, 32)
        Me.rdbBasic.Name = "rdbBasic"
        Me.rdbBasic.Size = New System.Drawing.Size(68, 20)
        Me.rdbBasic.TabIndex = 0
        Me.rdbBasic.TabStop = True
        Me.rdbBasic.Text = "Básica"
        Me.rdbBasic.UseVisualStyleBackColor = True
        '
        'rdbAdvanced
        '
        Me.rdbAdvanced.AutoSize = True
        Me.rdbAdvanced.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAdvanced.Location = New System.Drawing.Point(44, 102)
        Me.rdbAdvanced.Name = "rdbAdvanced"
        Me.rdbAdvanced.Size = New System.Drawing.Size(89, 20)
        Me.rdbAdvanced.TabIndex = 1
        Me.rdbAdvanced.TabStop = True
        Me.rdbAdvanced.Text = "Avanzada"
        Me.rdbAdvanced.UseVisualStyleBackColor = True
        '
        'lblBasic
        '
        Me.lblBasic.Location = New System.Drawing.Point(62, 55)
        Me.lblBasic.Name = "lblBasic"
        Me.lblBasic.Size = New System.Drawing.Size(492, 35)
        Me.lblBasic.TabIndex = 2
        Me.lblBasic.Text = "Utiliza la forma básica para editar el reporte paso a paso con el asistente que t" & _
            "e guiará para hacerlo."
        '
        'lblAdvanced
        '
        Me.lblAdvanced.Location = New System.Drawing.Point(62, 125)
        Me.lblAdvanced.Name = "lblAdvanced"
        Me.lblAdvanced.Size = New System.Drawing.Size(492, 35)
        Me.lblAdvanced.TabIndex = 3
        Me.lblAdvanced.Text = "Utiliza la forma avanzada para editar directamente los estatutos de sql que permi" & _
            "tirán generar el reporte."
        '
        'btnOk
        '
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(369, 198)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(105, 31)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "     &Aceptar"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(480, 198)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 31)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "     &Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ER200010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(597, 319)
        Me.Name = "ER200010"
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlPantalla.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBasic As System.Windows.Forms.Label
    Friend WithEvents rdbAdvanced As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBasic As System.Windows.Forms.RadioButton
    Friend WithEvents lblAdvanced As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
