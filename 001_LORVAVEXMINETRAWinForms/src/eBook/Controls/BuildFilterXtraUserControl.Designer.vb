Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildFilterXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.FilterUnionComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OperatorLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.FilterValueTextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.FilterValueDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.EnvironmentVariablesComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.AskFilterCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ObligatorioCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ReadOnlyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.RemoveSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'FilterUnionComboBoxEdit
        '
        Me.FilterUnionComboBoxEdit.Name = "FilterUnionComboBoxEdit"
        Me.FilterUnionComboBoxEdit.Location = New System.Drawing.Point(4, 4)
        Me.FilterUnionComboBoxEdit.Size = New System.Drawing.Size(50, 20)
        Me.FilterUnionComboBoxEdit.TabIndex = 0
        Me.FilterUnionComboBoxEdit.Properties.Items.AddRange(New Object() {"Y", "O"})
        '
        'FieldNameTextEdit
        '
        Me.FieldNameTextEdit.Name = "FieldNameTextEdit"
        Me.FieldNameTextEdit.Location = New System.Drawing.Point(58, 4)
        Me.FieldNameTextEdit.Size = New System.Drawing.Size(170, 20)
        Me.FieldNameTextEdit.TabIndex = 1
        Me.FieldNameTextEdit.Properties.ReadOnly = True
        '
        'OperatorLookUpEdit
        '
        Me.OperatorLookUpEdit.Name = "OperatorLookUpEdit"
        Me.OperatorLookUpEdit.Location = New System.Drawing.Point(232, 4)
        Me.OperatorLookUpEdit.Size = New System.Drawing.Size(100, 20)
        Me.OperatorLookUpEdit.TabIndex = 2
        '
        'FilterValueTextEdit
        '
        Me.FilterValueTextEdit.Name = "FilterValueTextEdit"
        Me.FilterValueTextEdit.Location = New System.Drawing.Point(336, 4)
        Me.FilterValueTextEdit.Size = New System.Drawing.Size(150, 20)
        Me.FilterValueTextEdit.TabIndex = 3
        '
        'FilterValueDateEdit
        '
        Me.FilterValueDateEdit.Name = "FilterValueDateEdit"
        Me.FilterValueDateEdit.Location = New System.Drawing.Point(336, 4)
        Me.FilterValueDateEdit.Size = New System.Drawing.Size(150, 20)
        Me.FilterValueDateEdit.TabIndex = 4
        Me.FilterValueDateEdit.Visible = False
        '
        'EnvironmentVariablesComboBoxEdit
        '
        Me.EnvironmentVariablesComboBoxEdit.Name = "EnvironmentVariablesComboBoxEdit"
        Me.EnvironmentVariablesComboBoxEdit.Location = New System.Drawing.Point(490, 4)
        Me.EnvironmentVariablesComboBoxEdit.Size = New System.Drawing.Size(110, 20)
        Me.EnvironmentVariablesComboBoxEdit.TabIndex = 5
        '
        'AskFilterCheckEdit
        '
        Me.AskFilterCheckEdit.Name = "AskFilterCheckEdit"
        Me.AskFilterCheckEdit.Location = New System.Drawing.Point(604, 4)
        Me.AskFilterCheckEdit.Size = New System.Drawing.Size(50, 20)
        Me.AskFilterCheckEdit.TabIndex = 6
        Me.AskFilterCheckEdit.Properties.Caption = "Preg."
        '
        'ObligatorioCheckEdit
        '
        Me.ObligatorioCheckEdit.Name = "ObligatorioCheckEdit"
        Me.ObligatorioCheckEdit.Location = New System.Drawing.Point(654, 4)
        Me.ObligatorioCheckEdit.Size = New System.Drawing.Size(45, 20)
        Me.ObligatorioCheckEdit.TabIndex = 7
        Me.ObligatorioCheckEdit.Properties.Caption = "Obl."
        '
        'ReadOnlyCheckEdit
        '
        Me.ReadOnlyCheckEdit.Name = "ReadOnlyCheckEdit"
        Me.ReadOnlyCheckEdit.Location = New System.Drawing.Point(699, 4)
        Me.ReadOnlyCheckEdit.Size = New System.Drawing.Size(25, 20)
        Me.ReadOnlyCheckEdit.TabIndex = 8
        Me.ReadOnlyCheckEdit.Properties.Caption = ""
        '
        'RemoveSimpleButton
        '
        Me.RemoveSimpleButton.Name = "RemoveSimpleButton"
        Me.RemoveSimpleButton.Location = New System.Drawing.Point(728, 3)
        Me.RemoveSimpleButton.Size = New System.Drawing.Size(26, 22)
        Me.RemoveSimpleButton.Text = "X"
        Me.RemoveSimpleButton.TabIndex = 9
        '
        'BuildFilterXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 28)
        Me.Controls.Add(Me.RemoveSimpleButton)
        Me.Controls.Add(Me.ReadOnlyCheckEdit)
        Me.Controls.Add(Me.ObligatorioCheckEdit)
        Me.Controls.Add(Me.AskFilterCheckEdit)
        Me.Controls.Add(Me.EnvironmentVariablesComboBoxEdit)
        Me.Controls.Add(Me.FilterValueDateEdit)
        Me.Controls.Add(Me.FilterValueTextEdit)
        Me.Controls.Add(Me.OperatorLookUpEdit)
        Me.Controls.Add(Me.FieldNameTextEdit)
        Me.Controls.Add(Me.FilterUnionComboBoxEdit)
        Me.Name = "BuildFilterXtraUserControl"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents FilterUnionComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents FieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents OperatorLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents FilterValueTextEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents FilterValueDateEdit As DevExpress.XtraEditors.DateEdit
    Public WithEvents EnvironmentVariablesComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents AskFilterCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ObligatorioCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents ReadOnlyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents RemoveSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
