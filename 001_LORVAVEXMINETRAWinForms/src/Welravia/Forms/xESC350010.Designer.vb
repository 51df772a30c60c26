Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC350010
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
        Me.UrlDocumentationTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.UrlDocumentationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescripcionMemoEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.DescripcionMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.ProgramadorAutorTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ProgramadorAutorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FechaCreacionDateEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FechaCreacionDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.ProgramadorUltimaModificacionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ProgramadorUltimaModificacionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FechaModificacionDateEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FechaModificacionDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'UrlDocumentationTextEditLabel
        '
        Me.UrlDocumentationTextEditLabel.Name = "UrlDocumentationTextEditLabel"
        Me.UrlDocumentationTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.UrlDocumentationTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.UrlDocumentationTextEditLabel.Text = "URL:"
        '
        'UrlDocumentationTextEdit
        '
        Me.UrlDocumentationTextEdit.Name = "UrlDocumentationTextEdit"
        Me.UrlDocumentationTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.UrlDocumentationTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.UrlDocumentationTextEdit.TabIndex = 1
        Me.UrlDocumentationTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'DescripcionMemoEditLabel
        '
        Me.DescripcionMemoEditLabel.Name = "DescripcionMemoEditLabel"
        Me.DescripcionMemoEditLabel.Location = New System.Drawing.Point(12, 43)
        Me.DescripcionMemoEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.DescripcionMemoEditLabel.Text = "Descripción:"
        '
        'DescripcionMemoEdit
        '
        Me.DescripcionMemoEdit.Name = "DescripcionMemoEdit"
        Me.DescripcionMemoEdit.Location = New System.Drawing.Point(122, 40)
        Me.DescripcionMemoEdit.Size = New System.Drawing.Size(346, 60)
        Me.DescripcionMemoEdit.TabIndex = 3
        Me.DescripcionMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ProgramadorAutorTextEditLabel
        '
        Me.ProgramadorAutorTextEditLabel.Name = "ProgramadorAutorTextEditLabel"
        Me.ProgramadorAutorTextEditLabel.Location = New System.Drawing.Point(12, 111)
        Me.ProgramadorAutorTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ProgramadorAutorTextEditLabel.Text = "Autor:"
        '
        'ProgramadorAutorTextEdit
        '
        Me.ProgramadorAutorTextEdit.Name = "ProgramadorAutorTextEdit"
        Me.ProgramadorAutorTextEdit.Location = New System.Drawing.Point(122, 108)
        Me.ProgramadorAutorTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.ProgramadorAutorTextEdit.TabIndex = 5
        Me.ProgramadorAutorTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FechaCreacionDateEditLabel
        '
        Me.FechaCreacionDateEditLabel.Name = "FechaCreacionDateEditLabel"
        Me.FechaCreacionDateEditLabel.Location = New System.Drawing.Point(12, 139)
        Me.FechaCreacionDateEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FechaCreacionDateEditLabel.Text = "Fecha creación:"
        '
        'FechaCreacionDateEdit
        '
        Me.FechaCreacionDateEdit.Name = "FechaCreacionDateEdit"
        Me.FechaCreacionDateEdit.Location = New System.Drawing.Point(122, 136)
        Me.FechaCreacionDateEdit.Size = New System.Drawing.Size(346, 20)
        Me.FechaCreacionDateEdit.TabIndex = 7
        Me.FechaCreacionDateEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'ProgramadorUltimaModificacionTextEditLabel
        '
        Me.ProgramadorUltimaModificacionTextEditLabel.Name = "ProgramadorUltimaModificacionTextEditLabel"
        Me.ProgramadorUltimaModificacionTextEditLabel.Location = New System.Drawing.Point(12, 167)
        Me.ProgramadorUltimaModificacionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.ProgramadorUltimaModificacionTextEditLabel.Text = "Modificó:"
        '
        'ProgramadorUltimaModificacionTextEdit
        '
        Me.ProgramadorUltimaModificacionTextEdit.Name = "ProgramadorUltimaModificacionTextEdit"
        Me.ProgramadorUltimaModificacionTextEdit.Location = New System.Drawing.Point(122, 164)
        Me.ProgramadorUltimaModificacionTextEdit.Size = New System.Drawing.Size(346, 20)
        Me.ProgramadorUltimaModificacionTextEdit.TabIndex = 9
        Me.ProgramadorUltimaModificacionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'FechaModificacionDateEditLabel
        '
        Me.FechaModificacionDateEditLabel.Name = "FechaModificacionDateEditLabel"
        Me.FechaModificacionDateEditLabel.Location = New System.Drawing.Point(12, 195)
        Me.FechaModificacionDateEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.FechaModificacionDateEditLabel.Text = "Fecha modificación:"
        '
        'FechaModificacionDateEdit
        '
        Me.FechaModificacionDateEdit.Name = "FechaModificacionDateEdit"
        Me.FechaModificacionDateEdit.Location = New System.Drawing.Point(122, 192)
        Me.FechaModificacionDateEdit.Size = New System.Drawing.Size(346, 20)
        Me.FechaModificacionDateEdit.TabIndex = 11
        Me.FechaModificacionDateEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Location = New System.Drawing.Point(298, 228)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkSimpleButton.TabIndex = 14
        Me.OkSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(383, 228)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.TabIndex = 14
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xESC350010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 263)
        Me.Controls.Add(Me.CancelSimpleButton)
        Me.Controls.Add(Me.OkSimpleButton)
        Me.Controls.Add(Me.FechaModificacionDateEdit)
        Me.Controls.Add(Me.FechaModificacionDateEditLabel)
        Me.Controls.Add(Me.ProgramadorUltimaModificacionTextEdit)
        Me.Controls.Add(Me.ProgramadorUltimaModificacionTextEditLabel)
        Me.Controls.Add(Me.FechaCreacionDateEdit)
        Me.Controls.Add(Me.FechaCreacionDateEditLabel)
        Me.Controls.Add(Me.ProgramadorAutorTextEdit)
        Me.Controls.Add(Me.ProgramadorAutorTextEditLabel)
        Me.Controls.Add(Me.DescripcionMemoEdit)
        Me.Controls.Add(Me.DescripcionMemoEditLabel)
        Me.Controls.Add(Me.UrlDocumentationTextEdit)
        Me.Controls.Add(Me.UrlDocumentationTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.Name = "xESC350010"
        Me.Text = "Documentación del formulario"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents UrlDocumentationTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UrlDocumentationTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescripcionMemoEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescripcionMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ProgramadorAutorTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ProgramadorAutorTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FechaCreacionDateEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FechaCreacionDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ProgramadorUltimaModificacionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ProgramadorUltimaModificacionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FechaModificacionDateEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FechaModificacionDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
