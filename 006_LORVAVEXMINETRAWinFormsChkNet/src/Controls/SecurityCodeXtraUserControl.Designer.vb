Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityCodeXtraUserControl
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
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.SecurityCodeLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.SecretAnswerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SecretQuestionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SecurityCodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SecretQuestionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SecretAnswerLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SecurityCodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConfirmSecurityCodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ConfirmSecurityCodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.SecurityCodeLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SecurityCodeLayoutControl.SuspendLayout()
        CType(Me.SecretAnswerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecretQuestionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecretQuestionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecretAnswerLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SecurityCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfirmSecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfirmSecurityCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SecurityCodeLayoutControl
        '
        Me.SecurityCodeLayoutControl.Controls.Add(Me.ConfirmSecurityCodeTextEdit)
        Me.SecurityCodeLayoutControl.Controls.Add(Me.SecretAnswerTextEdit)
        Me.SecurityCodeLayoutControl.Controls.Add(Me.SecretQuestionTextEdit)
        Me.SecurityCodeLayoutControl.Controls.Add(Me.EmailTextEdit)
        Me.SecurityCodeLayoutControl.Controls.Add(Me.SecurityCodeTextEdit)
        Me.SecurityCodeLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecurityCodeLayoutControl.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SecretQuestionLayoutControlItem, Me.SecretAnswerLayoutControlItem})
        Me.SecurityCodeLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.SecurityCodeLayoutControl.Name = "SecurityCodeLayoutControl"
        Me.SecurityCodeLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.SecurityCodeLayoutControl.Root = Me.LayoutControlGroup1
        Me.SecurityCodeLayoutControl.Size = New System.Drawing.Size(350, 106)
        Me.SecurityCodeLayoutControl.TabIndex = 0
        Me.SecurityCodeLayoutControl.Text = "LayoutControl1"
        '
        'SecretAnswerTextEdit
        '
        Me.SecretAnswerTextEdit.Location = New System.Drawing.Point(133, 84)
        Me.SecretAnswerTextEdit.Name = "SecretAnswerTextEdit"
        Me.SecretAnswerTextEdit.Properties.MaxLength = 50
        Me.SecretAnswerTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SecretAnswerTextEdit.Size = New System.Drawing.Size(205, 20)
        Me.SecretAnswerTextEdit.StyleController = Me.SecurityCodeLayoutControl
        ToolTipTitleItem10.Text = "Respuesta Secreta"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Es la respuesta de la pregunta secreta. Esto le servirá en caso de que haya olvi" &
    "dado el código de seguridad."
        ToolTipTitleItem11.LeftIndent = 6
        ToolTipTitleItem11.Text = "Soluciones Ejemplo"
        SuperToolTip9.Items.Add(ToolTipTitleItem10)
        SuperToolTip9.Items.Add(ToolTipItem11)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem11)
        Me.SecretAnswerTextEdit.SuperTip = SuperToolTip9
        Me.SecretAnswerTextEdit.TabIndex = 8
        '
        'SecretQuestionTextEdit
        '
        Me.SecretQuestionTextEdit.Location = New System.Drawing.Point(133, 84)
        Me.SecretQuestionTextEdit.Name = "SecretQuestionTextEdit"
        Me.SecretQuestionTextEdit.Properties.MaxLength = 50
        Me.SecretQuestionTextEdit.Size = New System.Drawing.Size(205, 20)
        Me.SecretQuestionTextEdit.StyleController = Me.SecurityCodeLayoutControl
        ToolTipTitleItem5.Text = "Pregunta secreta"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Escriba una pregunta que solo usted pueda responder, esta pregunta ayudará en cas" &
    "o de que haya olvidado el codigo de seguridad."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Soluciones Ejemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem5)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem6)
        Me.SecretQuestionTextEdit.SuperTip = SuperToolTip4
        Me.SecretQuestionTextEdit.TabIndex = 7
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New System.Drawing.Point(188, 60)
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailTextEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.EmailTextEdit.Properties.Appearance.Options.UseFont = True
        Me.EmailTextEdit.Properties.Appearance.Options.UseForeColor = True
        Me.EmailTextEdit.Properties.MaxLength = 50
        Me.EmailTextEdit.Size = New System.Drawing.Size(150, 20)
        Me.EmailTextEdit.StyleController = Me.SecurityCodeLayoutControl
        ToolTipTitleItem3.Text = "Email para reenviar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "En caso de que se olvide su código de seguridad, se puede enviar un correo elect" &
    "rónico a esta dirección de email para recuperarlo."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Soluciones Ejemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        Me.EmailTextEdit.SuperTip = SuperToolTip3
        Me.EmailTextEdit.TabIndex = 5
        '
        'SecurityCodeTextEdit
        '
        Me.SecurityCodeTextEdit.Location = New System.Drawing.Point(188, 12)
        Me.SecurityCodeTextEdit.Name = "SecurityCodeTextEdit"
        Me.SecurityCodeTextEdit.Properties.MaxLength = 50
        Me.SecurityCodeTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SecurityCodeTextEdit.Size = New System.Drawing.Size(150, 20)
        Me.SecurityCodeTextEdit.StyleController = Me.SecurityCodeLayoutControl
        ToolTipTitleItem7.Text = "Codigo de seguridad"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "El codigo de seguridad es como una contraseña que unicamente debe ser utilizada " &
    "por el administrador de la licencia."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Soluciones Ejemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem7)
        SuperToolTip5.Items.Add(ToolTipItem7)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        Me.SecurityCodeTextEdit.SuperTip = SuperToolTip5
        Me.SecurityCodeTextEdit.TabIndex = 4
        '
        'SecretQuestionLayoutControlItem
        '
        Me.SecretQuestionLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecretQuestionLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.SecretQuestionLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.SecretQuestionLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.SecretQuestionLayoutControlItem.Control = Me.SecretQuestionTextEdit
        Me.SecretQuestionLayoutControlItem.CustomizationFormText = "Pregunta Secreta:"
        Me.SecretQuestionLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.SecretQuestionLayoutControlItem.Name = "SecretQuestionLayoutControlItem"
        Me.SecretQuestionLayoutControlItem.Size = New System.Drawing.Size(330, 24)
        Me.SecretQuestionLayoutControlItem.Text = "Pregunta Secreta:"
        Me.SecretQuestionLayoutControlItem.TextSize = New System.Drawing.Size(118, 13)
        Me.SecretQuestionLayoutControlItem.TextToControlDistance = 5
        '
        'SecretAnswerLayoutControlItem
        '
        Me.SecretAnswerLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecretAnswerLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.SecretAnswerLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.SecretAnswerLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.SecretAnswerLayoutControlItem.Control = Me.SecretAnswerTextEdit
        Me.SecretAnswerLayoutControlItem.CustomizationFormText = "Respuesta Secreta:"
        Me.SecretAnswerLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.SecretAnswerLayoutControlItem.Name = "SecretAnswerLayoutControlItem"
        Me.SecretAnswerLayoutControlItem.Size = New System.Drawing.Size(330, 56)
        Me.SecretAnswerLayoutControlItem.Text = "Respuesta Secreta:"
        Me.SecretAnswerLayoutControlItem.TextSize = New System.Drawing.Size(118, 13)
        Me.SecretAnswerLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SecurityCodeLayoutControlItem, Me.EmailLayoutControlItem, Me.ConfirmSecurityCodeLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(350, 106)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'SecurityCodeLayoutControlItem
        '
        Me.SecurityCodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecurityCodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.SecurityCodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.SecurityCodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.SecurityCodeLayoutControlItem.Control = Me.SecurityCodeTextEdit
        Me.SecurityCodeLayoutControlItem.CustomizationFormText = "Código de Seguridad:"
        Me.SecurityCodeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.SecurityCodeLayoutControlItem.Name = "SecurityCodeLayoutControlItem"
        Me.SecurityCodeLayoutControlItem.Size = New System.Drawing.Size(330, 24)
        Me.SecurityCodeLayoutControlItem.Text = "Código de Seguridad:"
        Me.SecurityCodeLayoutControlItem.TextSize = New System.Drawing.Size(172, 13)
        '
        'EmailLayoutControlItem
        '
        Me.EmailLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.EmailLayoutControlItem.Control = Me.EmailTextEdit
        Me.EmailLayoutControlItem.CustomizationFormText = "Email para reenviar:"
        Me.EmailLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        Me.EmailLayoutControlItem.Size = New System.Drawing.Size(330, 38)
        Me.EmailLayoutControlItem.Text = "Email para reenviar:"
        Me.EmailLayoutControlItem.TextSize = New System.Drawing.Size(172, 13)
        '
        'ConfirmSecurityCodeTextEdit
        '
        Me.ConfirmSecurityCodeTextEdit.Location = New System.Drawing.Point(188, 36)
        Me.ConfirmSecurityCodeTextEdit.Name = "ConfirmSecurityCodeTextEdit"
        Me.ConfirmSecurityCodeTextEdit.Properties.MaxLength = 50
        Me.ConfirmSecurityCodeTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ConfirmSecurityCodeTextEdit.Size = New System.Drawing.Size(150, 20)
        Me.ConfirmSecurityCodeTextEdit.StyleController = Me.SecurityCodeLayoutControl
        ToolTipTitleItem9.Text = "Codigo de seguridad"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "El codigo de seguridad es como una contraseña que unicamente debe ser utilizada " &
    "por el administrador de la licencia."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Soluciones Ejemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem9)
        SuperToolTip6.Items.Add(ToolTipItem9)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ConfirmSecurityCodeTextEdit.SuperTip = SuperToolTip6
        Me.ConfirmSecurityCodeTextEdit.TabIndex = 9
        '
        'ConfirmSecurityCodeLayoutControlItem
        '
        Me.ConfirmSecurityCodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfirmSecurityCodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ConfirmSecurityCodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ConfirmSecurityCodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ConfirmSecurityCodeLayoutControlItem.Control = Me.ConfirmSecurityCodeTextEdit
        Me.ConfirmSecurityCodeLayoutControlItem.CustomizationFormText = "Confirma Código de Seguridad:"
        Me.ConfirmSecurityCodeLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ConfirmSecurityCodeLayoutControlItem.Name = "ConfirmSecurityCodeLayoutControlItem"
        Me.ConfirmSecurityCodeLayoutControlItem.Size = New System.Drawing.Size(330, 24)
        Me.ConfirmSecurityCodeLayoutControlItem.Text = "Confirma Código de Seguridad:"
        Me.ConfirmSecurityCodeLayoutControlItem.TextSize = New System.Drawing.Size(172, 13)
        '
        'SecurityCodeXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SecurityCodeLayoutControl)
        Me.Name = "SecurityCodeXtraUserControl"
        Me.Size = New System.Drawing.Size(350, 106)
        CType(Me.SecurityCodeLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SecurityCodeLayoutControl.ResumeLayout(False)
        CType(Me.SecretAnswerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecretQuestionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecretQuestionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecretAnswerLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SecurityCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfirmSecurityCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfirmSecurityCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SecurityCodeLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SecurityCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SecurityCodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmailTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SecretQuestionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SecretQuestionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SecretAnswerTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SecretAnswerLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConfirmSecurityCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfirmSecurityCodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
