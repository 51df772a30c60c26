Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_FILE
    Inherits CTRL_BASE

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FileButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FileButtonEdit
        '
        Me.FileButtonEdit.Location = New System.Drawing.Point(122, 1)
        Me.FileButtonEdit.Name = "ButtonEdit1"
        Me.FileButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FileButtonEdit.Size = New System.Drawing.Size(147, 20)
        Me.FileButtonEdit.TabIndex = 12
        '
        'CTRL_FILE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FileButtonEdit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_FILE"
        Me.Controls.SetChildIndex(Me.txtField, 0)
        Me.Controls.SetChildIndex(Me.FileButtonEdit, 0)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileButtonEdit As DevExpress.XtraEditors.ButtonEdit

End Class
End Namespace
