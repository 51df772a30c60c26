Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_FIELDBASE
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_FIELDBASE))
        Me.CommentPictureEdit = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.CommentPictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CommentPictureEdit
        '
        Me.CommentPictureEdit.EditValue = resources.GetObject("CommentPictureEdit.EditValue")
        Me.CommentPictureEdit.Location = New System.Drawing.Point(-20, 0)
        Me.CommentPictureEdit.Name = "CommentPictureEdit"
        Me.CommentPictureEdit.Properties.AllowFocused = False
        Me.CommentPictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.CommentPictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.CommentPictureEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.CommentPictureEdit.Properties.PictureAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.CommentPictureEdit.Properties.ShowCameraMenuItem = DevExpress.XtraEditors.Controls.CameraMenuItemVisibility.Auto
        Me.CommentPictureEdit.Size = New System.Drawing.Size(16, 20)
        Me.CommentPictureEdit.TabIndex = 0
        '
        'CTRL_FIELDBASE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CommentPictureEdit)
        Me.MaximumSize = New System.Drawing.Size(0, 20)
        Me.MinimumSize = New System.Drawing.Size(0, 20)
        Me.Name = "CTRL_FIELDBASE"
        Me.Size = New System.Drawing.Size(0, 20)
        CType(Me.CommentPictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CommentPictureEdit As DevExpress.XtraEditors.PictureEdit
End Class
End Namespace
