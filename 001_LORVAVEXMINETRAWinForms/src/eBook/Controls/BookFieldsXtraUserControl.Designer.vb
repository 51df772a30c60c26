Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookFieldsXtraUserControl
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lsvCampos = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Text = ""
        '
        'lsvCampos
        '
        Me.lsvCampos.Name = "lsvCampos"
        Me.lsvCampos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvCampos.View = System.Windows.Forms.View.Details
        Me.lsvCampos.FullRowSelect = True
        Me.lsvCampos.HideSelection = False
        Me.lsvCampos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "Campo", .Width = 180}, New System.Windows.Forms.ColumnHeader() With {.Text = "Sección", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "Id", .Width = 0}, New System.Windows.Forms.ColumnHeader() With {.Text = "Nombre", .Width = 0}, New System.Windows.Forms.ColumnHeader() With {.Text = "Tipo", .Width = 60}})
        Me.GroupControl1.Controls.Add(Me.lsvCampos)
        '
        'BookFieldsXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 220)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "BookFieldsXtraUserControl"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Public WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Public WithEvents lsvCampos As System.Windows.Forms.ListView
End Class
End Namespace
