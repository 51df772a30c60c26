Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBA230020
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
        Me.HelpGridControl = New DevExpress.XtraGrid.GridControl()
        Me.HelpGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FacturasSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'HelpGridControl
        '
        Me.HelpGridControl.Name = "HelpGridControl"
        Me.HelpGridControl.Dock = System.Windows.Forms.DockStyle.None
        Me.HelpGridControl.MainView = Me.HelpGridView
        Me.HelpGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.HelpGridView})
        Me.HelpGridControl.TabIndex = 0
        Me.HelpGridControl.Location = New System.Drawing.Point(12, 12)
        Me.HelpGridControl.Size = New System.Drawing.Size(616, 360)
        Me.HelpGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'HelpGridView
        '
        Me.HelpGridView.Name = "HelpGridView"
        Me.HelpGridView.GridControl = Me.HelpGridControl
        Me.HelpGridView.OptionsBehavior.Editable = False
        Me.HelpGridView.OptionsView.ShowGroupPanel = False
        '
        'FacturasSimpleButton
        '
        Me.FacturasSimpleButton.Name = "FacturasSimpleButton"
        Me.FacturasSimpleButton.Location = New System.Drawing.Point(12, 384)
        Me.FacturasSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.FacturasSimpleButton.Text = "Facturas"
        Me.FacturasSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FacturasSimpleButton.Visible = False
        Me.FacturasSimpleButton.TabIndex = 1
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(462, 384)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkSimpleButton.TabIndex = 2
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(548, 384)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.TabIndex = 3
        '
        'xEBA230020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.FacturasSimpleButton)
        Me.Controls.Add(Me.HelpGridControl)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBA230020"
        Me.Text = "Ayuda"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents HelpGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents HelpGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FacturasSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
