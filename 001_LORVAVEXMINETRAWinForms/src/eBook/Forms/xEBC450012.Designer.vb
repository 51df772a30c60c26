Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC450012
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
        Me.FilterNameTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FilterNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FilterTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FilterTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FilterNameTextEditLabel
        '
        Me.FilterNameTextEditLabel.Name = "FilterNameTextEditLabel"
        Me.FilterNameTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.FilterNameTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FilterNameTextEditLabel.Text = "Nombre del filtro:"
        '
        'FilterNameTextEdit
        '
        Me.FilterNameTextEdit.Name = "FilterNameTextEdit"
        Me.FilterNameTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.FilterNameTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.FilterNameTextEdit.TabIndex = 1
        Me.FilterNameTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FilterTextEditLabel
        '
        Me.FilterTextEditLabel.Name = "FilterTextEditLabel"
        Me.FilterTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.FilterTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FilterTextEditLabel.Text = "Filtro:"
        '
        'FilterTextEdit
        '
        Me.FilterTextEdit.Name = "FilterTextEdit"
        Me.FilterTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.FilterTextEdit.Size = New System.Drawing.Size(386, 20)
        Me.FilterTextEdit.TabIndex = 3
        Me.FilterTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(338, 76)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 6
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(423, 76)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 6
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC450012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 111)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.FilterTextEdit)
        Me.Controls.Add(Me.FilterTextEditLabel)
        Me.Controls.Add(Me.FilterNameTextEdit)
        Me.Controls.Add(Me.FilterNameTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBC450012"
        Me.Text = "Guardar filtro"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents FilterNameTextEditLabel As DevExpress.XtraEditors.LabelControl
    Public WithEvents FilterNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FilterTextEditLabel As DevExpress.XtraEditors.LabelControl
    Public WithEvents FilterTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
