<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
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
        Me.lblActualAction = New System.Windows.Forms.Label()
        Me.pgbProgress = New System.Windows.Forms.ProgressBar()
        Me.lblActionProgress = New System.Windows.Forms.Label()
        Me.txtActionLog = New System.Windows.Forms.TextBox()
        Me.lblErrorLog = New System.Windows.Forms.Label()
        Me.txtErrorLog = New System.Windows.Forms.TextBox()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblActualAction
        '
        Me.lblActualAction.Name = "lblActualAction"
        Me.lblActualAction.Location = New System.Drawing.Point(12, 9)
        Me.lblActualAction.Size = New System.Drawing.Size(496, 18)
        Me.lblActualAction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'pgbProgress
        '
        Me.pgbProgress.Name = "pgbProgress"
        Me.pgbProgress.Location = New System.Drawing.Point(12, 30)
        Me.pgbProgress.Size = New System.Drawing.Size(496, 20)
        Me.pgbProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblActionProgress
        '
        Me.lblActionProgress.Name = "lblActionProgress"
        Me.lblActionProgress.Location = New System.Drawing.Point(12, 58)
        Me.lblActionProgress.Size = New System.Drawing.Size(496, 16)
        Me.lblActionProgress.Text = "Acciones"
        Me.lblActionProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'txtActionLog
        '
        Me.txtActionLog.Name = "txtActionLog"
        Me.txtActionLog.Location = New System.Drawing.Point(12, 76)
        Me.txtActionLog.Size = New System.Drawing.Size(496, 140)
        Me.txtActionLog.Multiline = True
        Me.txtActionLog.ReadOnly = True
        Me.txtActionLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtActionLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'lblErrorLog
        '
        Me.lblErrorLog.Name = "lblErrorLog"
        Me.lblErrorLog.Location = New System.Drawing.Point(12, 222)
        Me.lblErrorLog.Size = New System.Drawing.Size(496, 16)
        Me.lblErrorLog.Text = "Errores"
        Me.lblErrorLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'txtErrorLog
        '
        Me.txtErrorLog.Name = "txtErrorLog"
        Me.txtErrorLog.Location = New System.Drawing.Point(12, 240)
        Me.txtErrorLog.Size = New System.Drawing.Size(496, 130)
        Me.txtErrorLog.Multiline = True
        Me.txtErrorLog.ReadOnly = True
        Me.txtErrorLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrorLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'pnlButtons
        '
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Size = New System.Drawing.Size(520, 40)
        '
        'btnClose
        '
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Location = New System.Drawing.Point(428, 8)
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.Text = "Cerrar"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlButtons.Controls.Add(Me.btnClose)
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.Add(Me.pnlButtons)
        Me.Controls.Add(Me.txtErrorLog)
        Me.Controls.Add(Me.lblErrorLog)
        Me.Controls.Add(Me.txtActionLog)
        Me.Controls.Add(Me.lblActionProgress)
        Me.Controls.Add(Me.pgbProgress)
        Me.Controls.Add(Me.lblActualAction)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmProgress"
        Me.Text = "Progreso"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents lblActualAction As System.Windows.Forms.Label
    Public WithEvents pgbProgress As System.Windows.Forms.ProgressBar
    Public WithEvents lblActionProgress As System.Windows.Forms.Label
    Public WithEvents txtActionLog As System.Windows.Forms.TextBox
    Public WithEvents lblErrorLog As System.Windows.Forms.Label
    Public WithEvents txtErrorLog As System.Windows.Forms.TextBox
    Public WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
