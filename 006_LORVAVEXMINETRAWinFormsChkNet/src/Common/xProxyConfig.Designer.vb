Namespace Common.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xProxyConfig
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
        Me.ProxyConfigurationXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl()
        Me.ButtonsPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsPanelControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProxyConfigurationXtraUserControl1
        '
        Me.ProxyConfigurationXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProxyConfigurationXtraUserControl1.Name = "ProxyConfigurationXtraUserControl1"
        Me.ProxyConfigurationXtraUserControl1.TabIndex = 0
        '
        'ButtonsPanelControl
        '
        Me.ButtonsPanelControl.Controls.Add(Me.OkSimpleButton)
        Me.ButtonsPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.ButtonsPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanelControl.Name = "ButtonsPanelControl"
        Me.ButtonsPanelControl.Size = New System.Drawing.Size(516, 40)
        Me.ButtonsPanelControl.TabIndex = 1
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Location = New System.Drawing.Point(336, 9)
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 22)
        Me.OkSimpleButton.TabIndex = 0
        Me.OkSimpleButton.Text = "Aceptar"
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Location = New System.Drawing.Point(424, 9)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 22)
        Me.CancelSimpleButton.TabIndex = 1
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'xProxyConfig
        '
        Me.AcceptButton = Me.OkSimpleButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(516, 273)
        Me.Controls.Add(Me.ProxyConfigurationXtraUserControl1)
        Me.Controls.Add(Me.ButtonsPanelControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "xProxyConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración del proxy"
        CType(Me.ButtonsPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsPanelControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProxyConfigurationXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
    Friend WithEvents ButtonsPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
