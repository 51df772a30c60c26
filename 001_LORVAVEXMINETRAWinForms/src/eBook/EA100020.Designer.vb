Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EA100020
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
        Me.KeysListView = New System.Windows.Forms.ListView()
        Me.UrlDocumentationHyperLinkEdit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.CloseSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'KeysListView
        '
        Me.KeysListView.Name = "KeysListView"
        Me.KeysListView.Location = New System.Drawing.Point(12, 12)
        Me.KeysListView.Size = New System.Drawing.Size(396, 250)
        Me.KeysListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeysListView.FullRowSelect = True
        Me.KeysListView.View = System.Windows.Forms.View.Details
        Me.KeysListView.TabIndex = 0
        '
        'UrlDocumentationHyperLinkEdit
        '
        Me.UrlDocumentationHyperLinkEdit.Name = "UrlDocumentationHyperLinkEdit"
        Me.UrlDocumentationHyperLinkEdit.Location = New System.Drawing.Point(12, 270)
        Me.UrlDocumentationHyperLinkEdit.Size = New System.Drawing.Size(396, 20)
        Me.UrlDocumentationHyperLinkEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlDocumentationHyperLinkEdit.TabIndex = 1
        '
        'CloseSimpleButton
        '
        Me.CloseSimpleButton.Name = "CloseSimpleButton"
        Me.CloseSimpleButton.Location = New System.Drawing.Point(328, 298)
        Me.CloseSimpleButton.Size = New System.Drawing.Size(80, 24)
        Me.CloseSimpleButton.Text = "Cerrar"
        Me.CloseSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseSimpleButton.TabIndex = 2
        '
        'EA100020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 330)
        Me.Controls.Add(Me.CloseSimpleButton)
        Me.Controls.Add(Me.UrlDocumentationHyperLinkEdit)
        Me.Controls.Add(Me.KeysListView)
        Me.CancelButton = Me.CloseSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "EA100020"
        Me.Text = "Teclas de función"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents KeysListView As System.Windows.Forms.ListView
    Friend WithEvents UrlDocumentationHyperLinkEdit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents CloseSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
