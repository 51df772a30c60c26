Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HTMLEditor
    Inherits System.Windows.Forms.UserControl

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
        Me.HtmlTabControl = New System.Windows.Forms.TabControl()
        Me.SourceTabPage = New System.Windows.Forms.TabPage()
        Me.PreviewTabPage = New System.Windows.Forms.TabPage()
        Me.SourceTextBox = New System.Windows.Forms.TextBox()
        Me.PreviewWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'HtmlTabControl
        '
        Me.HtmlTabControl.Name = "HtmlTabControl"
        Me.HtmlTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'SourceTabPage
        '
        Me.SourceTabPage.Name = "SourceTabPage"
        Me.SourceTabPage.Text = "HTML"
        Me.HtmlTabControl.Controls.Add(Me.SourceTabPage)
        '
        'PreviewTabPage
        '
        Me.PreviewTabPage.Name = "PreviewTabPage"
        Me.PreviewTabPage.Text = "Vista previa"
        Me.HtmlTabControl.Controls.Add(Me.PreviewTabPage)
        '
        'SourceTextBox
        '
        Me.SourceTextBox.Name = "SourceTextBox"
        Me.SourceTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SourceTextBox.Multiline = True
        Me.SourceTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SourceTextBox.AcceptsReturn = True
        Me.SourceTextBox.AcceptsTab = True
        Me.SourceTabPage.Controls.Add(Me.SourceTextBox)
        '
        'PreviewWebBrowser
        '
        Me.PreviewWebBrowser.Name = "PreviewWebBrowser"
        Me.PreviewWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewTabPage.Controls.Add(Me.PreviewWebBrowser)
        '
        'HTMLEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 300)
        Me.Controls.Add(Me.HtmlTabControl)
        Me.Name = "HTMLEditor"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents HtmlTabControl As System.Windows.Forms.TabControl
    Friend WithEvents SourceTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PreviewTabPage As System.Windows.Forms.TabPage
    Friend WithEvents SourceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PreviewWebBrowser As System.Windows.Forms.WebBrowser
End Class
End Namespace
