Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC190012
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
        Me.FieldNameTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DefaultValueTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DisplayFormatTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DisplayFormatTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ValidationTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ValidationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FormulaMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FormulaMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.FieldsListBoxControlLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FieldsListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.DocumentationMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DocumentationMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FieldNameTextEditLabel
        '
        Me.FieldNameTextEditLabel.Name = "FieldNameTextEditLabel"
        Me.FieldNameTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.FieldNameTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FieldNameTextEditLabel.Text = "Campo:"
        '
        'FieldNameTextEdit
        '
        Me.FieldNameTextEdit.Name = "FieldNameTextEdit"
        Me.FieldNameTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.FieldNameTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.FieldNameTextEdit.TabIndex = 1
        Me.FieldNameTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FieldNameTextEdit.Properties.ReadOnly = True
        '
        'DescriptionTextEditLabel
        '
        Me.DescriptionTextEditLabel.Name = "DescriptionTextEditLabel"
        Me.DescriptionTextEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.DescriptionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DescriptionTextEditLabel.Text = "Descripción:"
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(122, 40)
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.DescriptionTextEdit.TabIndex = 3
        Me.DescriptionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DefaultValueTextEditLabel
        '
        Me.DefaultValueTextEditLabel.Name = "DefaultValueTextEditLabel"
        Me.DefaultValueTextEditLabel.Location = New System.Drawing.Point(12, 71)
        Me.DefaultValueTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DefaultValueTextEditLabel.Text = "Valor default:"
        '
        'DefaultValueTextEdit
        '
        Me.DefaultValueTextEdit.Name = "DefaultValueTextEdit"
        Me.DefaultValueTextEdit.Location = New System.Drawing.Point(122, 68)
        Me.DefaultValueTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.DefaultValueTextEdit.TabIndex = 5
        Me.DefaultValueTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DisplayFormatTextEditLabel
        '
        Me.DisplayFormatTextEditLabel.Name = "DisplayFormatTextEditLabel"
        Me.DisplayFormatTextEditLabel.Location = New System.Drawing.Point(12, 99)
        Me.DisplayFormatTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DisplayFormatTextEditLabel.Text = "Formato:"
        '
        'DisplayFormatTextEdit
        '
        Me.DisplayFormatTextEdit.Name = "DisplayFormatTextEdit"
        Me.DisplayFormatTextEdit.Location = New System.Drawing.Point(122, 96)
        Me.DisplayFormatTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.DisplayFormatTextEdit.TabIndex = 7
        Me.DisplayFormatTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ValidationTextEditLabel
        '
        Me.ValidationTextEditLabel.Name = "ValidationTextEditLabel"
        Me.ValidationTextEditLabel.Location = New System.Drawing.Point(12, 127)
        Me.ValidationTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ValidationTextEditLabel.Text = "Validación:"
        '
        'ValidationTextEdit
        '
        Me.ValidationTextEdit.Name = "ValidationTextEdit"
        Me.ValidationTextEdit.Location = New System.Drawing.Point(122, 124)
        Me.ValidationTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.ValidationTextEdit.TabIndex = 9
        Me.ValidationTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FormulaMemoEditLabel
        '
        Me.FormulaMemoEditLabel.Name = "FormulaMemoEditLabel"
        Me.FormulaMemoEditLabel.Location = New System.Drawing.Point(12, 155)
        Me.FormulaMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FormulaMemoEditLabel.Text = "Fórmula:"
        '
        'FormulaMemoEdit
        '
        Me.FormulaMemoEdit.Name = "FormulaMemoEdit"
        Me.FormulaMemoEdit.Location = New System.Drawing.Point(122, 152)
        Me.FormulaMemoEdit.Size = New System.Drawing.Size(346, 50)
        Me.FormulaMemoEdit.TabIndex = 11
        Me.FormulaMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FieldsListBoxControlLabel
        '
        Me.FieldsListBoxControlLabel.Name = "FieldsListBoxControlLabel"
        Me.FieldsListBoxControlLabel.Location = New System.Drawing.Point(12, 213)
        Me.FieldsListBoxControlLabel.Size = New System.Drawing.Size(102, 13)
        Me.FieldsListBoxControlLabel.Text = "Campos:"
        '
        'FieldsListBoxControl
        '
        Me.FieldsListBoxControl.Name = "FieldsListBoxControl"
        Me.FieldsListBoxControl.Location = New System.Drawing.Point(122, 210)
        Me.FieldsListBoxControl.Size = New System.Drawing.Size(346, 110)
        Me.FieldsListBoxControl.TabIndex = 13
        Me.FieldsListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DocumentationMemoEditLabel
        '
        Me.DocumentationMemoEditLabel.Name = "DocumentationMemoEditLabel"
        Me.DocumentationMemoEditLabel.Location = New System.Drawing.Point(12, 331)
        Me.DocumentationMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DocumentationMemoEditLabel.Text = "Documentación:"
        '
        'DocumentationMemoEdit
        '
        Me.DocumentationMemoEdit.Name = "DocumentationMemoEdit"
        Me.DocumentationMemoEdit.Location = New System.Drawing.Point(122, 328)
        Me.DocumentationMemoEdit.Size = New System.Drawing.Size(346, 50)
        Me.DocumentationMemoEdit.TabIndex = 15
        Me.DocumentationMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(298, 394)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 18
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(383, 394)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 18
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xEBC190012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 429)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.DocumentationMemoEdit)
        Me.Controls.Add(Me.DocumentationMemoEditLabel)
        Me.Controls.Add(Me.FieldsListBoxControl)
        Me.Controls.Add(Me.FieldsListBoxControlLabel)
        Me.Controls.Add(Me.FormulaMemoEdit)
        Me.Controls.Add(Me.FormulaMemoEditLabel)
        Me.Controls.Add(Me.ValidationTextEdit)
        Me.Controls.Add(Me.ValidationTextEditLabel)
        Me.Controls.Add(Me.DisplayFormatTextEdit)
        Me.Controls.Add(Me.DisplayFormatTextEditLabel)
        Me.Controls.Add(Me.DefaultValueTextEdit)
        Me.Controls.Add(Me.DefaultValueTextEditLabel)
        Me.Controls.Add(Me.DescriptionTextEdit)
        Me.Controls.Add(Me.DescriptionTextEditLabel)
        Me.Controls.Add(Me.FieldNameTextEdit)
        Me.Controls.Add(Me.FieldNameTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xEBC190012"
        Me.Text = "Propiedades del campo"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents FieldNameTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DefaultValueTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DisplayFormatTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DisplayFormatTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ValidationTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ValidationTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FormulaMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FormulaMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents FieldsListBoxControlLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FieldsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents DocumentationMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DocumentationMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
