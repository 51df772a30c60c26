Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ValidateSatelliteSerialKeyXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Descartar invalidaciones de formulario para limpiar la lista de componentes.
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
        Me.ProductUrlLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SerialKeyLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LicenseTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.VerifiedPictureEdit = New DevExpress.XtraEditors.PictureEdit()
        Me.SerialKeyDxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider()
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialKeyDxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductUrlLinkLabel
        '
        Me.ProductUrlLinkLabel.AutoSize = True
        Me.ProductUrlLinkLabel.Location = New System.Drawing.Point(21, 33)
        Me.ProductUrlLinkLabel.Name = "ProductUrlLinkLabel"
        Me.ProductUrlLinkLabel.Size = New System.Drawing.Size(189, 13)
        Me.ProductUrlLinkLabel.TabIndex = 30
        Me.ProductUrlLinkLabel.TabStop = True
        Me.ProductUrlLinkLabel.Text = "¿Aun no tienes una licencia? Click Aqui"
        '
        'SerialKeyLabelControl
        '
        Me.SerialKeyLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialKeyLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.SerialKeyLabelControl.Location = New System.Drawing.Point(12, 13)
        Me.SerialKeyLabelControl.Name = "SerialKeyLabelControl"
        Me.SerialKeyLabelControl.Size = New System.Drawing.Size(59, 13)
        Me.SerialKeyLabelControl.TabIndex = 29
        Me.SerialKeyLabelControl.Text = "Serial Key:"
        '
        'LicenseTextEdit
        '
        Me.LicenseTextEdit.Location = New System.Drawing.Point(77, 10)
        Me.LicenseTextEdit.Name = "LicenseTextEdit"
        Me.LicenseTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.LicenseTextEdit.Properties.Mask.EditMask = "[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}-[0-9A-Z]{4}"
        Me.LicenseTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.LicenseTextEdit.Properties.MaxLength = 19
        Me.LicenseTextEdit.Size = New System.Drawing.Size(183, 20)
        Me.LicenseTextEdit.TabIndex = 27
        '
        'VerifiedPictureEdit
        '
        Me.VerifiedPictureEdit.EditValue = Global.LORVAVEX.MINETRA.WinForms.Chk_Net.My.Resources.Resources.Symbol_Check
        Me.VerifiedPictureEdit.Location = New System.Drawing.Point(266, 7)
        Me.VerifiedPictureEdit.Name = "VerifiedPictureEdit"
        Me.VerifiedPictureEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.VerifiedPictureEdit.Properties.Appearance.Options.UseBackColor = True
        Me.VerifiedPictureEdit.Size = New System.Drawing.Size(26, 23)
        Me.VerifiedPictureEdit.TabIndex = 28
        Me.VerifiedPictureEdit.Visible = False
        '
        'SerialKeyDxErrorProvider
        '
        Me.SerialKeyDxErrorProvider.ContainerControl = Me
        '
        'ValidateSatelliteSerialKeyXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ProductUrlLinkLabel)
        Me.Controls.Add(Me.SerialKeyLabelControl)
        Me.Controls.Add(Me.LicenseTextEdit)
        Me.Controls.Add(Me.VerifiedPictureEdit)
        Me.Name = "ValidateSatelliteSerialKeyXtraUserControl"
        Me.Size = New System.Drawing.Size(301, 55)
        CType(Me.LicenseTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerifiedPictureEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialKeyDxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProductUrlLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SerialKeyLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LicenseTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents VerifiedPictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents SerialKeyDxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider

End Class
End Namespace
