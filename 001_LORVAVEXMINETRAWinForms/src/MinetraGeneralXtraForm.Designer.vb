<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraGeneralXtraForm
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.StatusMinetraXtraStatusBar = New LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusMinetraXtraStatusBar.Location = New System.Drawing.Point(0, 544)
        Me.StatusMinetraXtraStatusBar.Name = "StatusMinetraXtraStatusBar"
        Me.StatusMinetraXtraStatusBar.Size = New System.Drawing.Size(780, 25)
        Me.StatusMinetraXtraStatusBar.TabIndex = 0
        '
        'MinetraGeneralXtraForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 569)
        Me.Controls.Add(Me.StatusMinetraXtraStatusBar)
        Me.Name = "MinetraGeneralXtraForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MinetraGeneralXtraForm"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents StatusMinetraXtraStatusBar As LORVAVEX.MINETRA.WinForms.MinetraXtraStatusBar

End Class
