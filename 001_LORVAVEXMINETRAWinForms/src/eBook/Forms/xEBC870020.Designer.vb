Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC870020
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
        Me.ConfigTabControl = New System.Windows.Forms.TabControl()
        Me.GeneralTabPage = New System.Windows.Forms.TabPage()
        Me.PagesTabPage = New System.Windows.Forms.TabPage()
        Me.SubsetsTabPage = New System.Windows.Forms.TabPage()
        Me.ProcessesTabPage = New System.Windows.Forms.TabPage()
        Me.InfoPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.CtrL_IntegratorPages1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorPages()
        Me.CtrL_IntegratorSubset1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorSubset()
        Me.CtrL_Processes1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Processes()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ConfigTabControl
        '
        Me.ConfigTabControl.Name = "ConfigTabControl"
        Me.ConfigTabControl.Location = New System.Drawing.Point(12, 12)
        Me.ConfigTabControl.Size = New System.Drawing.Size(796, 460)
        Me.ConfigTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConfigTabControl.TabIndex = 0
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.Text = "General"
        Me.ConfigTabControl.Controls.Add(Me.GeneralTabPage)
        '
        'PagesTabPage
        '
        Me.PagesTabPage.Name = "PagesTabPage"
        Me.PagesTabPage.Text = "Páginas"
        Me.ConfigTabControl.Controls.Add(Me.PagesTabPage)
        '
        'SubsetsTabPage
        '
        Me.SubsetsTabPage.Name = "SubsetsTabPage"
        Me.SubsetsTabPage.Text = "Subconjuntos"
        Me.ConfigTabControl.Controls.Add(Me.SubsetsTabPage)
        '
        'ProcessesTabPage
        '
        Me.ProcessesTabPage.Name = "ProcessesTabPage"
        Me.ProcessesTabPage.Text = "Procesos"
        Me.ConfigTabControl.Controls.Add(Me.ProcessesTabPage)
        '
        'InfoPropertyGrid
        '
        Me.InfoPropertyGrid.Name = "InfoPropertyGrid"
        Me.InfoPropertyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoPropertyGrid.ToolbarVisible = False
        Me.GeneralTabPage.Controls.Add(Me.InfoPropertyGrid)
        '
        'CtrL_IntegratorPages1
        '
        Me.CtrL_IntegratorPages1.Name = "CtrL_IntegratorPages1"
        Me.CtrL_IntegratorPages1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PagesTabPage.Controls.Add(Me.CtrL_IntegratorPages1)
        '
        'CtrL_IntegratorSubset1
        '
        Me.CtrL_IntegratorSubset1.Name = "CtrL_IntegratorSubset1"
        Me.CtrL_IntegratorSubset1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubsetsTabPage.Controls.Add(Me.CtrL_IntegratorSubset1)
        '
        'CtrL_Processes1
        '
        Me.CtrL_Processes1.Name = "CtrL_Processes1"
        Me.CtrL_Processes1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessesTabPage.Controls.Add(Me.CtrL_Processes1)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(642, 484)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.OkSimpleButton.Text = "Guardar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 1
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(728, 484)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelSimpleButton.Text = "Cerrar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.TabIndex = 2
        '
        'xEBC870020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 520)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.ConfigTabControl)
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBC870020"
        Me.Text = "Configuración de integrador"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ConfigTabControl As System.Windows.Forms.TabControl
    Friend WithEvents GeneralTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PagesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SubsetsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ProcessesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents InfoPropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents CtrL_IntegratorPages1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorPages
    Friend WithEvents CtrL_IntegratorSubset1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorSubset
    Friend WithEvents CtrL_Processes1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Processes
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
