Namespace ABCP.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BasicCreateAdminUserUserControl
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
        Dim CompareAgainstControlValidationRule1 As DevExpress.XtraEditors.DXErrorProvider.CompareAgainstControlValidationRule = New DevExpress.XtraEditors.DXErrorProvider.CompareAgainstControlValidationRule()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.ConfirmPasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CreateAdminUserLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UserNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.InitialsTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CreateAdminUserLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.InitialsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.UserNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConfirmPasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ConfirmPasswordDxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider()
        CType(Me.ConfirmPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreateAdminUserLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CreateAdminUserLayoutControl.SuspendLayout()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialsTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreateAdminUserLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialsLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfirmPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfirmPasswordDxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ConfirmPasswordTextEdit
        '
        Me.ConfirmPasswordTextEdit.Location = New System.Drawing.Point(155, 163)
        Me.ConfirmPasswordTextEdit.Name = "ConfirmPasswordTextEdit"
        Me.ConfirmPasswordTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ConfirmPasswordTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ConfirmPasswordTextEdit.Properties.MaxLength = 10
        Me.ConfirmPasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ConfirmPasswordTextEdit.Size = New System.Drawing.Size(109, 20)
        Me.ConfirmPasswordTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem1.Text = "Confirmar contraseña"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Vuelva a escribir la contraseña para confirmarla."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Sistemas Ejemplo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ConfirmPasswordTextEdit.SuperTip = SuperToolTip1
        Me.ConfirmPasswordTextEdit.TabIndex = 9
        '
        'CreateAdminUserLayoutControl
        '
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.ConfirmPasswordTextEdit)
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.PasswordTextEdit)
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.UserNameTextEdit)
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.EmailTextEdit)
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.NameTextEdit)
        Me.CreateAdminUserLayoutControl.Controls.Add(Me.InitialsTextEdit)
        Me.CreateAdminUserLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreateAdminUserLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.CreateAdminUserLayoutControl.Name = "CreateAdminUserLayoutControl"
        Me.CreateAdminUserLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.CreateAdminUserLayoutControl.Root = Me.LayoutControlGroup1
        Me.CreateAdminUserLayoutControl.Size = New System.Drawing.Size(348, 207)
        Me.CreateAdminUserLayoutControl.TabIndex = 0
        Me.CreateAdminUserLayoutControl.Text = "LayoutControl1"
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Location = New System.Drawing.Point(155, 139)
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.PasswordTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PasswordTextEdit.Properties.MaxLength = 10
        Me.PasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextEdit.Size = New System.Drawing.Size(109, 20)
        Me.PasswordTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem3.Text = "Contraseña"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifique la contraseña con la cual desea ingresar al sistema."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Sistemas Ejemplo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.PasswordTextEdit.SuperTip = SuperToolTip2
        Me.PasswordTextEdit.TabIndex = 8
        CompareAgainstControlValidationRule1.CaseSensitive = True
        CompareAgainstControlValidationRule1.CompareControlOperator = DevExpress.XtraEditors.DXErrorProvider.CompareControlOperator.Equals
        CompareAgainstControlValidationRule1.Control = Me.ConfirmPasswordTextEdit
        CompareAgainstControlValidationRule1.ErrorText = "La confirmacion de la contraseña no concurda"
        Me.ConfirmPasswordDxValidationProvider.SetValidationRule(Me.PasswordTextEdit, CompareAgainstControlValidationRule1)
        '
        'UserNameTextEdit
        '
        Me.UserNameTextEdit.Location = New System.Drawing.Point(155, 115)
        Me.UserNameTextEdit.Name = "UserNameTextEdit"
        Me.UserNameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.UserNameTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.UserNameTextEdit.Properties.MaxLength = 10
        Me.UserNameTextEdit.Size = New System.Drawing.Size(109, 20)
        Me.UserNameTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem5.Text = "Usuario"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Especifique el usuario con el cual desea ingresar al sistema."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Sistemas Ejemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.UserNameTextEdit.SuperTip = SuperToolTip3
        Me.UserNameTextEdit.TabIndex = 7
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New System.Drawing.Point(155, 91)
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.EmailTextEdit.Properties.MaxLength = 100
        Me.EmailTextEdit.Size = New System.Drawing.Size(169, 20)
        Me.EmailTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem7.Text = "Email"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique la dirección de email del usuario."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Sistemas Ejemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.EmailTextEdit.SuperTip = SuperToolTip4
        Me.EmailTextEdit.TabIndex = 6
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(155, 67)
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.NameTextEdit.Properties.MaxLength = 50
        Me.NameTextEdit.Size = New System.Drawing.Size(169, 20)
        Me.NameTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem9.Text = "Nombre"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifique el nombre del usuario."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Sistemas Ejemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.NameTextEdit.SuperTip = SuperToolTip5
        Me.NameTextEdit.TabIndex = 5
        '
        'InitialsTextEdit
        '
        Me.InitialsTextEdit.Location = New System.Drawing.Point(155, 43)
        Me.InitialsTextEdit.Name = "InitialsTextEdit"
        Me.InitialsTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.InitialsTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.InitialsTextEdit.Properties.MaxLength = 6
        Me.InitialsTextEdit.Size = New System.Drawing.Size(58, 20)
        Me.InitialsTextEdit.StyleController = Me.CreateAdminUserLayoutControl
        ToolTipTitleItem11.Text = "Iniciales"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifique las inciales del usuario que desea dar de alta."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Sistemas Ejemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.InitialsTextEdit.SuperTip = SuperToolTip6
        Me.InitialsTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CreateAdminUserLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(348, 207)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'CreateAdminUserLayoutControlGroup
        '
        Me.CreateAdminUserLayoutControlGroup.CustomizationFormText = "Crear Usuario Administrador"
        Me.CreateAdminUserLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.InitialsLayoutControlItem, Me.EmptySpaceItem1, Me.NameLayoutControlItem, Me.EmailLayoutControlItem, Me.UserNameLayoutControlItem, Me.PasswordLayoutControlItem, Me.ConfirmPasswordLayoutControlItem, Me.EmptySpaceItem2})
        Me.CreateAdminUserLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.CreateAdminUserLayoutControlGroup.Name = "CreateAdminUserLayoutControlGroup"
        Me.CreateAdminUserLayoutControlGroup.Size = New System.Drawing.Size(328, 187)
        Me.CreateAdminUserLayoutControlGroup.Text = "Crear Usuario Administrador"
        '
        'InitialsLayoutControlItem
        '
        Me.InitialsLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.InitialsLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.InitialsLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.InitialsLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.InitialsLayoutControlItem.Control = Me.InitialsTextEdit
        Me.InitialsLayoutControlItem.CustomizationFormText = "Iniciales:"
        Me.InitialsLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.InitialsLayoutControlItem.Name = "InitialsLayoutControlItem"
        Me.InitialsLayoutControlItem.Size = New System.Drawing.Size(193, 24)
        Me.InitialsLayoutControlItem.Text = "Iniciales:"
        Me.InitialsLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(193, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(111, 24)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.NameLayoutControlItem.Control = Me.NameTextEdit
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(304, 24)
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'EmailLayoutControlItem
        '
        Me.EmailLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.EmailLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.EmailLayoutControlItem.Control = Me.EmailTextEdit
        Me.EmailLayoutControlItem.CustomizationFormText = "Email:"
        Me.EmailLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        Me.EmailLayoutControlItem.Size = New System.Drawing.Size(304, 24)
        Me.EmailLayoutControlItem.Text = "Email:"
        Me.EmailLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'UserNameLayoutControlItem
        '
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.UserNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.UserNameLayoutControlItem.Control = Me.UserNameTextEdit
        Me.UserNameLayoutControlItem.CustomizationFormText = "Usuario:"
        Me.UserNameLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.UserNameLayoutControlItem.Name = "UserNameLayoutControlItem"
        Me.UserNameLayoutControlItem.Size = New System.Drawing.Size(244, 24)
        Me.UserNameLayoutControlItem.Text = "Usuario:"
        Me.UserNameLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'PasswordLayoutControlItem
        '
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PasswordLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PasswordLayoutControlItem.Control = Me.PasswordTextEdit
        Me.PasswordLayoutControlItem.CustomizationFormText = "Contraseña:"
        Me.PasswordLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.PasswordLayoutControlItem.Name = "PasswordLayoutControlItem"
        Me.PasswordLayoutControlItem.Size = New System.Drawing.Size(244, 24)
        Me.PasswordLayoutControlItem.Text = "Contraseña:"
        Me.PasswordLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'ConfirmPasswordLayoutControlItem
        '
        Me.ConfirmPasswordLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfirmPasswordLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ConfirmPasswordLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ConfirmPasswordLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ConfirmPasswordLayoutControlItem.Control = Me.ConfirmPasswordTextEdit
        Me.ConfirmPasswordLayoutControlItem.CustomizationFormText = "Confirmar Contraseña:"
        Me.ConfirmPasswordLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.ConfirmPasswordLayoutControlItem.Name = "ConfirmPasswordLayoutControlItem"
        Me.ConfirmPasswordLayoutControlItem.Size = New System.Drawing.Size(244, 24)
        Me.ConfirmPasswordLayoutControlItem.Text = "Confirmar Contraseña:"
        Me.ConfirmPasswordLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(244, 72)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(60, 72)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'BasicCreateAdminUserUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CreateAdminUserLayoutControl)
        Me.Name = "BasicCreateAdminUserUserControl"
        Me.Size = New System.Drawing.Size(348, 207)
        CType(Me.ConfirmPasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreateAdminUserLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CreateAdminUserLayoutControl.ResumeLayout(False)
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialsTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreateAdminUserLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialsLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfirmPasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfirmPasswordDxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CreateAdminUserLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents InitialsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConfirmPasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CreateAdminUserLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ConfirmPasswordDxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Public WithEvents EmailTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents InitialsTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents UserNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents ConfirmPasswordTextEdit As DevExpress.XtraEditors.TextEdit

End Class
End Namespace
