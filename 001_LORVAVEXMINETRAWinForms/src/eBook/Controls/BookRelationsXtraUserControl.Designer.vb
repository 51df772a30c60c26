Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookRelationsXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.RelationConainerXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl
        Me.SuspendLayout()
        '
        'RelationConainerXtraScrollableControl
        '
        Me.RelationConainerXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RelationConainerXtraScrollableControl.Location = New System.Drawing.Point(0, 0)
        Me.RelationConainerXtraScrollableControl.Name = "RelationConainerXtraScrollableControl"
        Me.RelationConainerXtraScrollableControl.Size = New System.Drawing.Size(510, 302)
        Me.RelationConainerXtraScrollableControl.TabIndex = 0
        '
        'BookRelationsXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RelationConainerXtraScrollableControl)
        Me.Name = "BookRelationsXtraUserControl"
        Me.Size = New System.Drawing.Size(510, 302)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents RelationConainerXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl

End Class
End Namespace
