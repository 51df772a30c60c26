Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD150010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD150010))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PanelControl1.SuspendLayout
        Me.SuspendLayout
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(547, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(547, 196)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.CancelSimpleButton)
        Me.PanelControl1.Controls.Add(Me.AceptSimpleButton)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 245)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(547, 45)
        Me.PanelControl1.TabIndex = 5
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Symbol_Restricted_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(446, 9)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(89, 24)
        Me.CancelSimpleButton.TabIndex = 10
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'AceptSimpleButton
        '
        Me.AceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.AceptSimpleButton.Image = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Symbol_Check
        Me.AceptSimpleButton.Location = New System.Drawing.Point(351, 9)
        Me.AceptSimpleButton.Name = "AceptSimpleButton"
        Me.AceptSimpleButton.Size = New System.Drawing.Size(89, 24)
        Me.AceptSimpleButton.TabIndex = 9
        Me.AceptSimpleButton.Text = "Aceptar"
        '
        'xEBD150010
        '
        Me.AcceptButton = Me.AceptSimpleButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(547, 321)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "xEBD150010"
        Me.Text = "PARAMETROS DEL PROCEDIMIENTO"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.PanelControl1, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PanelControl1,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelControl1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AceptSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
