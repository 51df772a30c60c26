Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD300010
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
        Me.UsersGridControl = New DevExpress.XtraGrid.GridControl()
        Me.UsersGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.InicialesTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AddSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DeleteSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'UsersGridControl
        '
        Me.UsersGridControl.Name = "UsersGridControl"
        Me.UsersGridControl.Location = New System.Drawing.Point(12, 12)
        Me.UsersGridControl.Size = New System.Drawing.Size(496, 330)
        Me.UsersGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsersGridControl.MainView = Me.UsersGridView
        Me.UsersGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.UsersGridView})
        Me.UsersGridControl.TabIndex = 0
        '
        'UsersGridView
        '
        Me.UsersGridView.Name = "UsersGridView"
        Me.UsersGridView.GridControl = Me.UsersGridControl
        Me.UsersGridView.OptionsBehavior.Editable = False
        Me.UsersGridView.OptionsView.ShowGroupPanel = False
        '
        'InicialesTextEdit
        '
        Me.InicialesTextEdit.Name = "InicialesTextEdit"
        Me.InicialesTextEdit.Location = New System.Drawing.Point(12, 352)
        Me.InicialesTextEdit.Size = New System.Drawing.Size(150, 20)
        Me.InicialesTextEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InicialesTextEdit.TabIndex = 1
        '
        'AddSimpleButton
        '
        Me.AddSimpleButton.Name = "AddSimpleButton"
        Me.AddSimpleButton.Location = New System.Drawing.Point(170, 350)
        Me.AddSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.AddSimpleButton.Text = "Agregar"
        Me.AddSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddSimpleButton.TabIndex = 2
        '
        'DeleteSimpleButton
        '
        Me.DeleteSimpleButton.Name = "DeleteSimpleButton"
        Me.DeleteSimpleButton.Location = New System.Drawing.Point(256, 350)
        Me.DeleteSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.DeleteSimpleButton.Text = "Quitar"
        Me.DeleteSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteSimpleButton.TabIndex = 3
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Name = "CloseSimpleButton"
        Me.CloseSimpleButton.Location = New System.Drawing.Point(428, 386)
        Me.CloseSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CloseSimpleButton.Text = "Cerrar"
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseSimpleButton.TabIndex = 4
        '
        'xEBD300010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.Add(Me.CloseSimpleButton)
        Me.Controls.Add(Me.DeleteSimpleButton)
        Me.Controls.Add(Me.AddSimpleButton)
        Me.Controls.Add(Me.InicialesTextEdit)
        Me.Controls.Add(Me.UsersGridControl)
        Me.CancelButton = Me.CloseSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBD300010"
        Me.Text = "Usuarios del grupo firmante"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents UsersGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents UsersGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents InicialesTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AddSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DeleteSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
