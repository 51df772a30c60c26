Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD210010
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
        Me.ClaveTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NombreTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.NombreTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescripcionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AccountingPropertyGridLabel = New DevExpress.XtraEditors.LabelControl()
        Me.AccountingPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ClaveTextEditLabel
        '
        Me.ClaveTextEditLabel.Name = "ClaveTextEditLabel"
        Me.ClaveTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.ClaveTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ClaveTextEditLabel.Text = "Clave:"
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.ClaveTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.ClaveTextEdit.TabIndex = 1
        Me.ClaveTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'NombreTextEditLabel
        '
        Me.NombreTextEditLabel.Name = "NombreTextEditLabel"
        Me.NombreTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.NombreTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.NombreTextEditLabel.Text = "Nombre:"
        '
        'NombreTextEdit
        '
        Me.NombreTextEdit.Name = "NombreTextEdit"
        Me.NombreTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.NombreTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.NombreTextEdit.TabIndex = 3
        Me.NombreTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DescripcionTextEditLabel
        '
        Me.DescripcionTextEditLabel.Name = "DescripcionTextEditLabel"
        Me.DescripcionTextEditLabel.Location = New System.Drawing.Point(12, 71)
        Me.DescripcionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DescripcionTextEditLabel.Text = "Descripción:"
        '
        'DescripcionTextEdit
        '
        Me.DescripcionTextEdit.Name = "DescripcionTextEdit"
        Me.DescripcionTextEdit.Location = New System.Drawing.Point(122, 68)
        Me.DescripcionTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.DescripcionTextEdit.TabIndex = 5
        Me.DescripcionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'AccountingPropertyGridLabel
        '
        Me.AccountingPropertyGridLabel.Name = "AccountingPropertyGridLabel"
        Me.AccountingPropertyGridLabel.Location = New System.Drawing.Point(12, 99)
        Me.AccountingPropertyGridLabel.Size = New System.Drawing.Size(102, 13)
        Me.AccountingPropertyGridLabel.Text = "Configuración:"
        '
        'AccountingPropertyGrid
        '
        Me.AccountingPropertyGrid.Name = "AccountingPropertyGrid"
        Me.AccountingPropertyGrid.Location = New System.Drawing.Point(122, 96)
        Me.AccountingPropertyGrid.Size = New System.Drawing.Size(386, 260)
        Me.AccountingPropertyGrid.TabIndex = 7
        Me.AccountingPropertyGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AccountingPropertyGrid.ToolbarVisible = False
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(338, 372)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 10
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(423, 372)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 10
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBD210010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 407)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.AccountingPropertyGrid)
        Me.Controls.Add(Me.AccountingPropertyGridLabel)
        Me.Controls.Add(Me.DescripcionTextEdit)
        Me.Controls.Add(Me.DescripcionTextEditLabel)
        Me.Controls.Add(Me.NombreTextEdit)
        Me.Controls.Add(Me.NombreTextEditLabel)
        Me.Controls.Add(Me.ClaveTextEdit)
        Me.Controls.Add(Me.ClaveTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBD210010"
        Me.Text = "Sistema contable"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents ClaveTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NombreTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NombreTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescripcionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescripcionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AccountingPropertyGridLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AccountingPropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
