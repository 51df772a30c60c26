Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ValidateLicenseXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.VerifiedPictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.LicenseTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MessageLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ServiceInfoLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VerifiedPictureEdit
        '
        Me.VerifiedPictureEdit.EditValue = Global.LORVAVEX.MINETRA.WinForms.Chk_Net.My.Resources.Resources.Symbol_Check
        Me.VerifiedPictureEdit.Location = New System.Drawing.Point(346, 31)
        Me.VerifiedPictureEdit.Name = "VerifiedPictureEdit"
        Me.VerifiedPictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.VerifiedPictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.VerifiedPictureEdit.Size = New System.Drawing.Size(26, 23)
        Me.VerifiedPictureEdit.TabIndex = 9
        Me.VerifiedPictureEdit.Visible = False
        '
        'LicenseTextEdit
        '
        Me.LicenseTextEdit.Location = New System.Drawing.Point(86, 31)
        Me.LicenseTextEdit.Name = "LicenseTextEdit"
        Me.LicenseTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LicenseTextEdit.Properties.Mask.EditMask = "[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}"
        Me.LicenseTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.LicenseTextEdit.Properties.MaxLength = 19
        Me.LicenseTextEdit.Size = New System.Drawing.Size(254, 20)
        Me.LicenseTextEdit.TabIndex = 8
        '
        'MessageLabelControl
        '
        Me.MessageLabelControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.MessageLabelControl.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.MessageLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.MessageLabelControl.Location = New System.Drawing.Point(86, 57)
        Me.MessageLabelControl.Name = "MessageLabelControl"
        Me.MessageLabelControl.Size = New System.Drawing.Size(254, 41)
        Me.MessageLabelControl.TabIndex = 10
        Me.MessageLabelControl.Text = "ValidationInfo"
        '
        'ServiceInfoLabelControl
        '
        Me.ServiceInfoLabelControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServiceInfoLabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ServiceInfoLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ServiceInfoLabelControl.Location = New System.Drawing.Point(56, 3)
        Me.ServiceInfoLabelControl.Name = "ServiceInfoLabelControl"
        Me.ServiceInfoLabelControl.Size = New System.Drawing.Size(316, 22)
        Me.ServiceInfoLabelControl.TabIndex = 11
        Me.ServiceInfoLabelControl.Text = "ServiceInfo"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Location = New System.Drawing.Point(32, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "Licencia:"
        '
        'ValidateLicenseXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.MessageLabelControl)
        Me.Controls.Add(Me.LicenseTextEdit)
        Me.Controls.Add(Me.VerifiedPictureEdit)
        Me.Controls.Add(Me.ServiceInfoLabelControl)
        Me.Name = "ValidateLicenseXtraUserControl"
        Me.Size = New System.Drawing.Size(409, 98)
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VerifiedPictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LicenseTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MessageLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ServiceInfoLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

End Class
End Namespace
