Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_BASE
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblFieldDescription = New System.Windows.Forms.Label()
        Me.txtField = New DevExpress.XtraEditors.ButtonEdit()
        Me.PicComment = New System.Windows.Forms.PictureBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFieldDescription
        '
        Me.lblFieldDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldDescription.Location = New System.Drawing.Point(2, 2)
        Me.lblFieldDescription.Name = "lblFieldDescription"
        Me.lblFieldDescription.Size = New System.Drawing.Size(118, 18)
        Me.lblFieldDescription.TabIndex = 0
        Me.lblFieldDescription.Text = "lblFieldDescription"
        Me.lblFieldDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtField
        '
        Me.txtField.Location = New System.Drawing.Point(122, 1)
        Me.txtField.Name = "txtField"
        ' A ButtonEdit so that key fields (CTRL_CLAVE) can show their help button; the others have none.
        Me.txtField.Properties.Buttons.Clear()
        Me.txtField.Size = New System.Drawing.Size(125, 20)
        Me.txtField.TabIndex = 1
        '
        'PicComment
        '
        Me.PicComment.Location = New System.Drawing.Point(249, 3)
        Me.PicComment.Name = "PicComment"
        Me.PicComment.Size = New System.Drawing.Size(16, 16)
        Me.PicComment.TabIndex = 2
        Me.PicComment.TabStop = False
        Me.PicComment.Visible = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'CTRL_BASE
        '
        Me.Controls.Add(Me.lblFieldDescription)
        Me.Controls.Add(Me.txtField)
        Me.Controls.Add(Me.PicComment)
        Me.Name = "CTRL_BASE"
        Me.Size = New System.Drawing.Size(270, 22)
        CType(Me.txtField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblFieldDescription As System.Windows.Forms.Label
    Public WithEvents txtField As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents PicComment As System.Windows.Forms.PictureBox
    Public WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
End Namespace
