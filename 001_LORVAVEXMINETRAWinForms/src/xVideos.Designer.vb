<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xVideos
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
        Me.VideosWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'VideosWebBrowser
        '
        Me.VideosWebBrowser.Name = "VideosWebBrowser"
        Me.VideosWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'xVideos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.VideosWebBrowser)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "xVideos"
        Me.Text = "Videos"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents VideosWebBrowser As System.Windows.Forms.WebBrowser
End Class
