Namespace Common.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoreProjectDatabaseXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.eBookDatabaseNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.WelraviaDatabaseNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PassDatabaseNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.eBookDatabaseButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.WelraviaDatabaseButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.PassDatabaseButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UserNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ServerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ServerLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.UserNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PassDatabaseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.WelraviaDatabaseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.eBookDatabaseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PassDatabaseNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.WelraviaDatabaseNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.eBookDatabaseNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.eBookDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WelraviaDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eBookDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WelraviaDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WelraviaDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eBookDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PassDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WelraviaDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eBookDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.eBookDatabaseNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.WelraviaDatabaseNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PassDatabaseNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.eBookDatabaseButtonEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.WelraviaDatabaseButtonEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PassDatabaseButtonEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PasswordTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.UserNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ServerTextEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(711, 190)
        Me.GeneralLayoutControl.TabIndex = 0
        Me.GeneralLayoutControl.Text = "General"
        '
        'eBookDatabaseNameTextEdit
        '
        Me.eBookDatabaseNameTextEdit.Location = New System.Drawing.Point(568, 132)
        Me.eBookDatabaseNameTextEdit.Name = "eBookDatabaseNameTextEdit"
        Me.eBookDatabaseNameTextEdit.Properties.MaxLength = 50
        Me.eBookDatabaseNameTextEdit.Size = New System.Drawing.Size(131, 20)
        Me.eBookDatabaseNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Nombre BD eBook"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Especifique el nombre de la base de datos de eBook."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Orbis Technik"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.eBookDatabaseNameTextEdit.SuperTip = SuperToolTip1
        Me.eBookDatabaseNameTextEdit.TabIndex = 12
        '
        'WelraviaDatabaseNameTextEdit
        '
        Me.WelraviaDatabaseNameTextEdit.Location = New System.Drawing.Point(569, 108)
        Me.WelraviaDatabaseNameTextEdit.Name = "WelraviaDatabaseNameTextEdit"
        Me.WelraviaDatabaseNameTextEdit.Properties.MaxLength = 50
        Me.WelraviaDatabaseNameTextEdit.Size = New System.Drawing.Size(130, 20)
        Me.WelraviaDatabaseNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Nombre BD Welravia"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifique el nombre de la base de datos de Welravia"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Orbis Technik"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.WelraviaDatabaseNameTextEdit.SuperTip = SuperToolTip2
        Me.WelraviaDatabaseNameTextEdit.TabIndex = 11
        '
        'PassDatabaseNameTextEdit
        '
        Me.PassDatabaseNameTextEdit.Location = New System.Drawing.Point(569, 84)
        Me.PassDatabaseNameTextEdit.Name = "PassDatabaseNameTextEdit"
        Me.PassDatabaseNameTextEdit.Properties.MaxLength = 50
        Me.PassDatabaseNameTextEdit.Size = New System.Drawing.Size(130, 20)
        Me.PassDatabaseNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Nombre BD Passwords"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Especifique el nombre de la base de datos de passwords."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Orbis Technik"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.PassDatabaseNameTextEdit.SuperTip = SuperToolTip3
        Me.PassDatabaseNameTextEdit.TabIndex = 10
        '
        'eBookDatabaseButtonEdit
        '
        Me.eBookDatabaseButtonEdit.Location = New System.Drawing.Point(143, 132)
        Me.eBookDatabaseButtonEdit.Name = "eBookDatabaseButtonEdit"
        Me.eBookDatabaseButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.eBookDatabaseButtonEdit.Size = New System.Drawing.Size(290, 20)
        Me.eBookDatabaseButtonEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "BD eBook"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique la ruta del archivo que contiene los datos de la base de datos de eBo" &
    "ok."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Orbis Technik"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.eBookDatabaseButtonEdit.SuperTip = SuperToolTip4
        Me.eBookDatabaseButtonEdit.TabIndex = 9
        '
        'WelraviaDatabaseButtonEdit
        '
        Me.WelraviaDatabaseButtonEdit.Location = New System.Drawing.Point(143, 108)
        Me.WelraviaDatabaseButtonEdit.Name = "WelraviaDatabaseButtonEdit"
        Me.WelraviaDatabaseButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.WelraviaDatabaseButtonEdit.Size = New System.Drawing.Size(291, 20)
        Me.WelraviaDatabaseButtonEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "BD Welravia"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifique la ruta del archivo que contiene la información de la base de datos d" &
    "el Welravia."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Orbis Technik"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.WelraviaDatabaseButtonEdit.SuperTip = SuperToolTip5
        Me.WelraviaDatabaseButtonEdit.TabIndex = 8
        '
        'PassDatabaseButtonEdit
        '
        Me.PassDatabaseButtonEdit.Location = New System.Drawing.Point(143, 84)
        Me.PassDatabaseButtonEdit.Name = "PassDatabaseButtonEdit"
        Me.PassDatabaseButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.PassDatabaseButtonEdit.Size = New System.Drawing.Size(291, 20)
        Me.PassDatabaseButtonEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "BD de Passwords"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifique la ruta del archivo que contiene la información de la base de datos d" &
    "e Passwords."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Orbis Technik"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.PassDatabaseButtonEdit.SuperTip = SuperToolTip6
        Me.PassDatabaseButtonEdit.TabIndex = 7
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Location = New System.Drawing.Point(143, 60)
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextEdit.Size = New System.Drawing.Size(556, 20)
        Me.PasswordTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem13.Text = "Contraseña"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Especifique la contraseña para conectarse a la base de datos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Orbis Technik"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.PasswordTextEdit.SuperTip = SuperToolTip7
        Me.PasswordTextEdit.TabIndex = 6
        '
        'UserNameTextEdit
        '
        Me.UserNameTextEdit.EditValue = "sa"
        Me.UserNameTextEdit.Location = New System.Drawing.Point(143, 36)
        Me.UserNameTextEdit.Name = "UserNameTextEdit"
        Me.UserNameTextEdit.Size = New System.Drawing.Size(556, 20)
        Me.UserNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem15.Text = "Usuario"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Especifique el usuario que se utilizará para conectar a la base de datos. Este us" &
    "uario debe tener permisos de administrador para poder restaurar la base de datos" &
    "."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Orbis Technik"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.UserNameTextEdit.SuperTip = SuperToolTip8
        Me.UserNameTextEdit.TabIndex = 5
        '
        'ServerTextEdit
        '
        Me.ServerTextEdit.Location = New System.Drawing.Point(143, 12)
        Me.ServerTextEdit.Name = "ServerTextEdit"
        Me.ServerTextEdit.Size = New System.Drawing.Size(556, 20)
        Me.ServerTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem17.Text = "Servidor"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Especifique el nombre del servidor SQL Server donde se restaurará la base de dato" &
    "s."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Orbis Technik"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.ServerTextEdit.SuperTip = SuperToolTip9
        Me.ServerTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ServerLayoutControlItem, Me.UserNameLayoutControlItem, Me.PasswordLayoutControlItem, Me.PassDatabaseLayoutControlItem, Me.WelraviaDatabaseLayoutControlItem, Me.eBookDatabaseLayoutControlItem, Me.PassDatabaseNameLayoutControlItem, Me.WelraviaDatabaseNameLayoutControlItem, Me.eBookDatabaseNameLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(711, 190)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ServerLayoutControlItem
        '
        Me.ServerLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ServerLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ServerLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ServerLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ServerLayoutControlItem.Control = Me.ServerTextEdit
        Me.ServerLayoutControlItem.CustomizationFormText = "Servidor:"
        Me.ServerLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ServerLayoutControlItem.Name = "ServerLayoutControlItem"
        Me.ServerLayoutControlItem.Size = New System.Drawing.Size(691, 24)
        Me.ServerLayoutControlItem.Text = "Servidor:"
        Me.ServerLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'UserNameLayoutControlItem
        '
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.UserNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.UserNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.UserNameLayoutControlItem.Control = Me.UserNameTextEdit
        Me.UserNameLayoutControlItem.CustomizationFormText = "Usuario:"
        Me.UserNameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.UserNameLayoutControlItem.Name = "UserNameLayoutControlItem"
        Me.UserNameLayoutControlItem.Size = New System.Drawing.Size(691, 24)
        Me.UserNameLayoutControlItem.Text = "Usuario:"
        Me.UserNameLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'PasswordLayoutControlItem
        '
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PasswordLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PasswordLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PasswordLayoutControlItem.Control = Me.PasswordTextEdit
        Me.PasswordLayoutControlItem.CustomizationFormText = "Contraseña:"
        Me.PasswordLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.PasswordLayoutControlItem.Name = "PasswordLayoutControlItem"
        Me.PasswordLayoutControlItem.Size = New System.Drawing.Size(691, 24)
        Me.PasswordLayoutControlItem.Text = "Contraseña:"
        Me.PasswordLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'PassDatabaseLayoutControlItem
        '
        Me.PassDatabaseLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PassDatabaseLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PassDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PassDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PassDatabaseLayoutControlItem.Control = Me.PassDatabaseButtonEdit
        Me.PassDatabaseLayoutControlItem.CustomizationFormText = "BD de Passwords:"
        Me.PassDatabaseLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.PassDatabaseLayoutControlItem.Name = "PassDatabaseLayoutControlItem"
        Me.PassDatabaseLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.PassDatabaseLayoutControlItem.Text = "BD de Passwords:"
        Me.PassDatabaseLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'WelraviaDatabaseLayoutControlItem
        '
        Me.WelraviaDatabaseLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WelraviaDatabaseLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.WelraviaDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.WelraviaDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.WelraviaDatabaseLayoutControlItem.Control = Me.WelraviaDatabaseButtonEdit
        Me.WelraviaDatabaseLayoutControlItem.CustomizationFormText = "BD Welravia:"
        Me.WelraviaDatabaseLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.WelraviaDatabaseLayoutControlItem.Name = "WelraviaDatabaseLayoutControlItem"
        Me.WelraviaDatabaseLayoutControlItem.Size = New System.Drawing.Size(426, 24)
        Me.WelraviaDatabaseLayoutControlItem.Text = "BD Welravia:"
        Me.WelraviaDatabaseLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'eBookDatabaseLayoutControlItem
        '
        Me.eBookDatabaseLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.eBookDatabaseLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.eBookDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.eBookDatabaseLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.eBookDatabaseLayoutControlItem.Control = Me.eBookDatabaseButtonEdit
        Me.eBookDatabaseLayoutControlItem.CustomizationFormText = "BD eBook:"
        Me.eBookDatabaseLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.eBookDatabaseLayoutControlItem.Name = "eBookDatabaseLayoutControlItem"
        Me.eBookDatabaseLayoutControlItem.Size = New System.Drawing.Size(425, 50)
        Me.eBookDatabaseLayoutControlItem.Text = "BD eBook:"
        Me.eBookDatabaseLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'PassDatabaseNameLayoutControlItem
        '
        Me.PassDatabaseNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.PassDatabaseNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PassDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PassDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PassDatabaseNameLayoutControlItem.Control = Me.PassDatabaseNameTextEdit
        Me.PassDatabaseNameLayoutControlItem.CustomizationFormText = "Nombre BD Passwords:"
        Me.PassDatabaseNameLayoutControlItem.Location = New System.Drawing.Point(426, 72)
        Me.PassDatabaseNameLayoutControlItem.Name = "PassDatabaseNameLayoutControlItem"
        Me.PassDatabaseNameLayoutControlItem.Size = New System.Drawing.Size(265, 24)
        Me.PassDatabaseNameLayoutControlItem.Text = "Nombre BD Passwords:"
        Me.PassDatabaseNameLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'WelraviaDatabaseNameLayoutControlItem
        '
        Me.WelraviaDatabaseNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.WelraviaDatabaseNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.WelraviaDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.WelraviaDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.WelraviaDatabaseNameLayoutControlItem.Control = Me.WelraviaDatabaseNameTextEdit
        Me.WelraviaDatabaseNameLayoutControlItem.CustomizationFormText = "Nombre BD Welravia:"
        Me.WelraviaDatabaseNameLayoutControlItem.Location = New System.Drawing.Point(426, 96)
        Me.WelraviaDatabaseNameLayoutControlItem.Name = "WelraviaDatabaseNameLayoutControlItem"
        Me.WelraviaDatabaseNameLayoutControlItem.Size = New System.Drawing.Size(265, 24)
        Me.WelraviaDatabaseNameLayoutControlItem.Text = "Nombre BD Welravia:"
        Me.WelraviaDatabaseNameLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'eBookDatabaseNameLayoutControlItem
        '
        Me.eBookDatabaseNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.eBookDatabaseNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.eBookDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.eBookDatabaseNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.eBookDatabaseNameLayoutControlItem.Control = Me.eBookDatabaseNameTextEdit
        Me.eBookDatabaseNameLayoutControlItem.CustomizationFormText = "Nombre BD eBook:"
        Me.eBookDatabaseNameLayoutControlItem.Location = New System.Drawing.Point(425, 120)
        Me.eBookDatabaseNameLayoutControlItem.Name = "eBookDatabaseNameLayoutControlItem"
        Me.eBookDatabaseNameLayoutControlItem.Size = New System.Drawing.Size(266, 50)
        Me.eBookDatabaseNameLayoutControlItem.Text = "Nombre BD eBook:"
        Me.eBookDatabaseNameLayoutControlItem.TextSize = New System.Drawing.Size(128, 13)
        '
        'RestoreProjectDatabaseXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GeneralLayoutControl)
        Me.Name = "RestoreProjectDatabaseXtraUserControl"
        Me.Size = New System.Drawing.Size(711, 190)
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.eBookDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WelraviaDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDatabaseNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eBookDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WelraviaDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDatabaseButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WelraviaDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eBookDatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PassDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WelraviaDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eBookDatabaseNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ServerLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PassDatabaseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WelraviaDatabaseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eBookDatabaseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PassDatabaseNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents WelraviaDatabaseNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eBookDatabaseNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ServerTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents PassDatabaseButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents UserNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents eBookDatabaseButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents WelraviaDatabaseButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents PassDatabaseNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents WelraviaDatabaseNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents eBookDatabaseNameTextEdit As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
