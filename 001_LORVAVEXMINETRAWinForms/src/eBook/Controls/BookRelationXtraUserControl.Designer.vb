Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookRelationXtraUserControl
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
        Me.MasterBookLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.MasterBookFieldsLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.EqualsLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ComplementaryBookLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ComplementaryBookFieldsLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.SuspendLayout()
        '
        'MasterBookLabelControl
        '
        Me.MasterBookLabelControl.Name = "MasterBookLabelControl"
        Me.MasterBookLabelControl.Location = New System.Drawing.Point(4, 8)
        Me.MasterBookLabelControl.Size = New System.Drawing.Size(120, 13)
        Me.MasterBookLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        '
        'MasterBookFieldsLookUpEdit
        '
        Me.MasterBookFieldsLookUpEdit.Name = "MasterBookFieldsLookUpEdit"
        Me.MasterBookFieldsLookUpEdit.Location = New System.Drawing.Point(128, 5)
        Me.MasterBookFieldsLookUpEdit.Size = New System.Drawing.Size(200, 20)
        Me.MasterBookFieldsLookUpEdit.TabIndex = 0
        '
        'EqualsLabelControl
        '
        Me.EqualsLabelControl.Name = "EqualsLabelControl"
        Me.EqualsLabelControl.Location = New System.Drawing.Point(334, 8)
        Me.EqualsLabelControl.Text = "="
        '
        'ComplementaryBookLabelControl
        '
        Me.ComplementaryBookLabelControl.Name = "ComplementaryBookLabelControl"
        Me.ComplementaryBookLabelControl.Location = New System.Drawing.Point(350, 8)
        Me.ComplementaryBookLabelControl.Size = New System.Drawing.Size(130, 13)
        Me.ComplementaryBookLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        '
        'ComplementaryBookFieldsLookUpEdit
        '
        Me.ComplementaryBookFieldsLookUpEdit.Name = "ComplementaryBookFieldsLookUpEdit"
        Me.ComplementaryBookFieldsLookUpEdit.Location = New System.Drawing.Point(484, 5)
        Me.ComplementaryBookFieldsLookUpEdit.Size = New System.Drawing.Size(200, 20)
        Me.ComplementaryBookFieldsLookUpEdit.TabIndex = 1
        '
        'BookRelationXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 32)
        Me.Controls.Add(Me.ComplementaryBookFieldsLookUpEdit)
        Me.Controls.Add(Me.ComplementaryBookLabelControl)
        Me.Controls.Add(Me.EqualsLabelControl)
        Me.Controls.Add(Me.MasterBookFieldsLookUpEdit)
        Me.Controls.Add(Me.MasterBookLabelControl)
        Me.Name = "BookRelationXtraUserControl"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents MasterBookLabelControl As DevExpress.XtraEditors.LabelControl
    Public WithEvents MasterBookFieldsLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents EqualsLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ComplementaryBookLabelControl As DevExpress.XtraEditors.LabelControl
    Public WithEvents ComplementaryBookFieldsLookUpEdit As DevExpress.XtraEditors.LookUpEdit
End Class
End Namespace
