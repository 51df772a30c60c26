Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_NUMERO
    Inherits CTRL_BASE

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lnkNumero As System.Windows.Forms.LinkLabel
    Friend WithEvents CustomColorPickEdit As CTRL_NUMERO.CLS_CustomColorPickEdit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkNumero = New System.Windows.Forms.LinkLabel
        Me.CustomColorPickEdit = New CTRL_NUMERO.CLS_CustomColorPickEdit
        Me.SuspendLayout()
        '
        'lnkNumero
        '
        Me.lnkNumero.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNumero.Location = New System.Drawing.Point(2, 2)
        Me.lnkNumero.Name = "lnkNumero"
        Me.lnkNumero.Size = New System.Drawing.Size(110, 23)
        Me.lnkNumero.TabIndex = 9
        Me.lnkNumero.TabStop = True
        Me.lnkNumero.Text = "lnkNumero"
        Me.lnkNumero.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CustomColorPickEdit
        '
        Me.CustomColorPickEdit.Name = "CustomColorPickEdit"
        Me.CustomColorPickEdit.EditValue = System.Drawing.Color.White
        Me.CustomColorPickEdit.Properties.StoreColorAsInteger = True
        Me.CustomColorPickEdit.Properties.ShowWebColors = False
        Me.CustomColorPickEdit.Properties.ShowSystemColors = False
        Me.CustomColorPickEdit.Properties.AutomaticColor = System.Drawing.Color.Black
        Me.CustomColorPickEdit.Location = New System.Drawing.Point(122, 1)
        Me.CustomColorPickEdit.Size = New System.Drawing.Size(125, 20)
        '
        'CTRL_NUMERO
        '
        Me.Controls.Add(Me.lnkNumero)
        Me.Controls.Add(Me.CustomColorPickEdit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "CTRL_NUMERO"
        Me.Controls.SetChildIndex(Me.lnkNumero, 0)
        Me.Controls.SetChildIndex(Me.txtField, 0)
        Me.Controls.SetChildIndex(Me.CustomColorPickEdit, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
