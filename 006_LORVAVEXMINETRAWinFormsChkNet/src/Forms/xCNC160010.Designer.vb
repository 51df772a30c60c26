Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNC160010
    Inherits eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC160010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SecurityCodeLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.SecurityCodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.InstructionsLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.RecoverSecurityCodeLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SelectProjectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(462, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SelectProjectSimpleButton)
        Me.ClientPanel.Controls.Add(Me.RecoverSecurityCodeLinkLabel)
        Me.ClientPanel.Controls.Add(Me.InstructionsLabelControl)
        Me.ClientPanel.Controls.Add(Me.CancelSimpleButton)
        Me.ClientPanel.Controls.Add(Me.AcceptSimpleButton)
        Me.ClientPanel.Controls.Add(Me.SecurityCodeTextEdit)
        Me.ClientPanel.Controls.Add(Me.SecurityCodeLabelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(462, 175)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SecurityCodeLabelControl
        '
        Me.SecurityCodeLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecurityCodeLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.SecurityCodeLabelControl.Location = New System.Drawing.Point(97, 61)
        Me.SecurityCodeLabelControl.Name = "SecurityCodeLabelControl"
        Me.SecurityCodeLabelControl.Size = New System.Drawing.Size(118, 13)
        Me.SecurityCodeLabelControl.TabIndex = 0
        Me.SecurityCodeLabelControl.Text = "Código de Seguridad:"
        '
        'SecurityCodeTextEdit
        '
        Me.SecurityCodeTextEdit.Location = New System.Drawing.Point(221, 58)
        Me.SecurityCodeTextEdit.MenuManager = Me.RibbonControl
        Me.SecurityCodeTextEdit.Name = "SecurityCodeTextEdit"
        Me.SecurityCodeTextEdit.Properties.MaxLength = 50
        Me.SecurityCodeTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SecurityCodeTextEdit.Size = New System.Drawing.Size(143, 20)
        ToolTipTitleItem1.Text = "Cógido de seguridad"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Especifique el código de seguridad de su licencia para poder acceder a las opcio" & _
    "nes de administrador."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Fabrikam Software"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SecurityCodeTextEdit.SuperTip = SuperToolTip1
        Me.SecurityCodeTextEdit.TabIndex = 1
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(271, 132)
        Me.AcceptSimpleButton.Name = "AcceptSimpleButton"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AcceptSimpleButton.TabIndex = 2
        Me.AcceptSimpleButton.Text = "Aceptar"
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = My.Resources.Resources.Symbol_Delete_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(352, 132)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 3
        Me.CancelSimpleButton.Text = "Cancel"
        '
        'InstructionsLabelControl
        '
        Me.InstructionsLabelControl.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.InstructionsLabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.InstructionsLabelControl.Location = New System.Drawing.Point(23, 20)
        Me.InstructionsLabelControl.Name = "InstructionsLabelControl"
        Me.InstructionsLabelControl.Size = New System.Drawing.Size(434, 32)
        Me.InstructionsLabelControl.TabIndex = 4
        Me.InstructionsLabelControl.Text = "Con el código de seguridad usted podrá acceder a las opciones de administrador d" & _
    "e su licencia."
        '
        'RecoverSecurityCodeLinkLabel
        '
        Me.RecoverSecurityCodeLinkLabel.AutoSize = True
        Me.RecoverSecurityCodeLinkLabel.Location = New System.Drawing.Point(218, 81)
        Me.RecoverSecurityCodeLinkLabel.Name = "RecoverSecurityCodeLinkLabel"
        Me.RecoverSecurityCodeLinkLabel.Size = New System.Drawing.Size(119, 13)
        Me.RecoverSecurityCodeLinkLabel.TabIndex = 5
        Me.RecoverSecurityCodeLinkLabel.TabStop = True
        Me.RecoverSecurityCodeLinkLabel.Text = "Ayudame a recuperarlo"
        '
        'SelectProjectSimpleButton
        '
        Me.SelectProjectSimpleButton.Location = New System.Drawing.Point(23, 108)
        Me.SelectProjectSimpleButton.Name = "SelectProjectSimpleButton"
        Me.SelectProjectSimpleButton.Size = New System.Drawing.Size(117, 23)
        ToolTipTitleItem3.Text = "Seleccionar Proyecto"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Si no recuerda los datos de administrador o lo unico que desea es seleccionar un " & _
    "proyecto entonces haga click en el botón seleccionar proyecto"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Fabrikam Software"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.SelectProjectSimpleButton.SuperTip = SuperToolTip2
        Me.SelectProjectSimpleButton.TabIndex = 6
        Me.SelectProjectSimpleButton.Text = "Seleccionar Proyecto"
        '
        'xCNC160010
        '
        Me.AcceptButton = Me.AcceptSimpleButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(462, 255)
        Me.Name = "xCNC160010"
        Me.Text = "VALIDACION DEL CÓDIGO DE SEGURIDAD"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SecurityCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SecurityCodeLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InstructionsLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RecoverSecurityCodeLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SelectProjectSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
