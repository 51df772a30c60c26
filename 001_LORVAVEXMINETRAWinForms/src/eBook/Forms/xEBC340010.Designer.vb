Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC340010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Me.ConfigGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ConfigGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.HeaderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.NameLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CrystalTextEdit = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConfigGridControl
        '
        Me.ConfigGridControl.Name = "ConfigGridControl"
        Me.ConfigGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigGridControl.MainView = Me.ConfigGridView
        Me.ConfigGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ConfigGridView})
        Me.ConfigGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.ConfigGridControl)
        '
        'ConfigGridView
        '
        Me.ConfigGridView.Name = "ConfigGridView"
        Me.ConfigGridView.GridControl = Me.ConfigGridControl
        Me.ConfigGridView.OptionsBehavior.Editable = False
        Me.ConfigGridView.OptionsView.ShowGroupPanel = False
        '
        'HeaderPanelControl
        '
        Me.HeaderPanelControl.Name = "HeaderPanelControl"
        Me.HeaderPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanelControl.Size = New System.Drawing.Size(800, 36)
        Me.ClientPanel.Controls.Add(Me.HeaderPanelControl)
        '
        'NameLabelControl
        '
        Me.NameLabelControl.Name = "NameLabelControl"
        Me.NameLabelControl.Location = New System.Drawing.Point(8, 11)
        Me.NameLabelControl.Text = ""
        Me.HeaderPanelControl.Controls.Add(Me.NameLabelControl)
        '
        'CrystalTextEdit
        '
        Me.CrystalTextEdit.Name = "CrystalTextEdit"
        Me.CrystalTextEdit.Location = New System.Drawing.Point(300, 8)
        Me.CrystalTextEdit.Size = New System.Drawing.Size(480, 20)
        Me.CrystalTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalTextEdit.Properties.ReadOnly = True
        Me.HeaderPanelControl.Controls.Add(Me.CrystalTextEdit)
        '
        'xEBC340010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xEBC340010"
        Me.Text = "Campos del tablero"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ConfigGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ConfigGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents HeaderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NameLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CrystalTextEdit As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
