Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD520010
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
        Me.NotesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.NotesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NoteMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.AddSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'NotesGridControl
        '
        Me.NotesGridControl.Name = "NotesGridControl"
        Me.NotesGridControl.Location = New System.Drawing.Point(12, 12)
        Me.NotesGridControl.Size = New System.Drawing.Size(536, 260)
        Me.NotesGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesGridControl.MainView = Me.NotesGridView
        Me.NotesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.NotesGridView})
        Me.NotesGridControl.TabIndex = 0
        '
        'NotesGridView
        '
        Me.NotesGridView.Name = "NotesGridView"
        Me.NotesGridView.GridControl = Me.NotesGridControl
        Me.NotesGridView.OptionsBehavior.Editable = False
        Me.NotesGridView.OptionsView.ShowGroupPanel = False
        '
        'NoteMemoEdit
        '
        Me.NoteMemoEdit.Name = "NoteMemoEdit"
        Me.NoteMemoEdit.Location = New System.Drawing.Point(12, 280)
        Me.NoteMemoEdit.Size = New System.Drawing.Size(536, 90)
        Me.NoteMemoEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteMemoEdit.TabIndex = 1
        '
        'AddSimpleButton
        '
        Me.AddSimpleButton.Name = "AddSimpleButton"
        Me.AddSimpleButton.Location = New System.Drawing.Point(382, 384)
        Me.AddSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.AddSimpleButton.Text = "Agregar nota"
        Me.AddSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddSimpleButton.TabIndex = 2
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Name = "CloseSimpleButton"
        Me.CloseSimpleButton.Location = New System.Drawing.Point(468, 384)
        Me.CloseSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CloseSimpleButton.Text = "Cerrar"
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseSimpleButton.TabIndex = 3
        '
        'xEBD520010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.CloseSimpleButton)
        Me.Controls.Add(Me.AddSimpleButton)
        Me.Controls.Add(Me.NoteMemoEdit)
        Me.Controls.Add(Me.NotesGridControl)
        Me.CancelButton = Me.CloseSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBD520010"
        Me.Text = "Notas del documento"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents NotesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents NotesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NoteMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents AddSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
