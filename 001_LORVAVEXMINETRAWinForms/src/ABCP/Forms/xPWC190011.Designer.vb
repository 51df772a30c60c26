Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC190011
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
        Me.PositionTextEditLabel = New DevExpress.XtraEditors.LabelControl()
        Me.PositionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UsersGridControl = New DevExpress.XtraGrid.GridControl()
        Me.UsersGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'PositionTextEditLabel
        '
        Me.PositionTextEditLabel.Name = "PositionTextEditLabel"
        Me.PositionTextEditLabel.Location = New System.Drawing.Point(12, 15)
        Me.PositionTextEditLabel.Size = New System.Drawing.Size(102, 13)
        Me.PositionTextEditLabel.Text = "Puesto:"
        '
        'PositionTextEdit
        '
        Me.PositionTextEdit.Name = "PositionTextEdit"
        Me.PositionTextEdit.Location = New System.Drawing.Point(122, 12)
        Me.PositionTextEdit.Size = New System.Drawing.Size(426, 20)
        Me.PositionTextEdit.TabIndex = 1
        Me.PositionTextEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PositionTextEdit.Properties.ReadOnly = True
        '
        'UsersGridControl
        '
        Me.UsersGridControl.Name = "UsersGridControl"
        Me.UsersGridControl.Location = New System.Drawing.Point(12, 40)
        Me.UsersGridControl.Size = New System.Drawing.Size(536, 300)
        Me.UsersGridControl.TabIndex = 2
        Me.UsersGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UsersGridControl.MainView = Me.UsersGridView
        Me.UsersGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.UsersGridView})
        '
        'UsersGridView
        '
        Me.UsersGridView.Name = "UsersGridView"
        Me.UsersGridView.GridControl = Me.UsersGridControl
        Me.UsersGridView.OptionsBehavior.Editable = False
        Me.UsersGridView.OptionsView.ShowGroupPanel = False
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Name = "CloseSimpleButton"
        Me.CloseSimpleButton.Location = New System.Drawing.Point(463, 356)
        Me.CloseSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CloseSimpleButton.Text = "Cerrar"
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.TabIndex = 5
        Me.CloseSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'xPWC190011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 391)
        Me.Controls.Add(Me.CloseSimpleButton)
        Me.Controls.Add(Me.UsersGridControl)
        Me.Controls.Add(Me.PositionTextEdit)
        Me.Controls.Add(Me.PositionTextEditLabel)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.CancelButton = Me.CloseSimpleButton
        Me.Name = "xPWC190011"
        Me.Text = "Usuarios del puesto"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents PositionTextEditLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PositionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UsersGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents UsersGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
