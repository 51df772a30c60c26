<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_SQLDatabaseConnectionXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UserNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DatabaseTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ServerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProgramSectionNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProgramNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GeneralConfigLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProgramNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProgramSectionNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConnectionDataLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ServerLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DatabaseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.UserNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramSectionNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramSectionNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectionDataLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.PasswordTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.UserNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.DatabaseTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ServerTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ProgramSectionNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ProgramNameTextEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.Root = Me.GeneralLayoutControlGroup
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(335, 269)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Location = New System.Drawing.Point(153, 206)
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Properties.MaxLength = 50
        Me.PasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.PasswordTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Password"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indique el password que utilizaras para establecer la conexion a la base de datos"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.PasswordTextEdit.SuperTip = SuperToolTip1
        Me.PasswordTextEdit.TabIndex = 6
        '
        'UserNameTextEdit
        '
        Me.UserNameTextEdit.Location = New System.Drawing.Point(153, 182)
        Me.UserNameTextEdit.Name = "UserNameTextEdit"
        Me.UserNameTextEdit.Properties.MaxLength = 50
        Me.UserNameTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.UserNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Usuario"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indique el usuario que utilizara para establecer la comunicacion"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.UserNameTextEdit.SuperTip = SuperToolTip2
        Me.UserNameTextEdit.TabIndex = 6
        '
        'DatabaseTextEdit
        '
        Me.DatabaseTextEdit.Location = New System.Drawing.Point(153, 158)
        Me.DatabaseTextEdit.Name = "DatabaseTextEdit"
        Me.DatabaseTextEdit.Properties.MaxLength = 50
        Me.DatabaseTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.DatabaseTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Base de Datos"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indique el nombre de la base de datos a la cual se conectara." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DatabaseTextEdit.SuperTip = SuperToolTip3
        Me.DatabaseTextEdit.TabIndex = 6
        '
        'ServerTextEdit
        '
        Me.ServerTextEdit.Location = New System.Drawing.Point(153, 134)
        Me.ServerTextEdit.Name = "ServerTextEdit"
        Me.ServerTextEdit.Properties.MaxLength = 50
        Me.ServerTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.ServerTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "Servidor"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indique la direccion IP o el nombre del servidor al cual se conectara para establ" &
    "ecer la conexion"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ServerTextEdit.SuperTip = SuperToolTip4
        Me.ServerTextEdit.TabIndex = 6
        '
        'ProgramSectionNameTextEdit
        '
        Me.ProgramSectionNameTextEdit.Location = New System.Drawing.Point(153, 67)
        Me.ProgramSectionNameTextEdit.Name = "ProgramSectionNameTextEdit"
        Me.ProgramSectionNameTextEdit.Properties.MaxLength = 50
        Me.ProgramSectionNameTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.ProgramSectionNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "Seccion del Programa"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indique la clave que representa la seccion del programa que utilizara esta conexio" &
    "n"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ProgramSectionNameTextEdit.SuperTip = SuperToolTip5
        Me.ProgramSectionNameTextEdit.TabIndex = 6
        '
        'ProgramNameTextEdit
        '
        Me.ProgramNameTextEdit.Location = New System.Drawing.Point(153, 43)
        Me.ProgramNameTextEdit.Name = "ProgramNameTextEdit"
        Me.ProgramNameTextEdit.Properties.MaxLength = 50
        Me.ProgramNameTextEdit.Size = New System.Drawing.Size(158, 20)
        Me.ProgramNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "Nombre del Programa"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Indique la clave que representa el programa que utilizara esta conexion"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ProgramNameTextEdit.SuperTip = SuperToolTip6
        Me.ProgramNameTextEdit.TabIndex = 4
        '
        'GeneralLayoutControlGroup
        '
        Me.GeneralLayoutControlGroup.CustomizationFormText = "LayoutControlGroup1"
        Me.GeneralLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.GeneralLayoutControlGroup.GroupBordersVisible = False
        Me.GeneralLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GeneralConfigLayoutControlGroup, Me.ConnectionDataLayoutControlGroup})
        Me.GeneralLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControlGroup.Name = "GeneralLayoutControlGroup"
        Me.GeneralLayoutControlGroup.Size = New System.Drawing.Size(335, 269)
        Me.GeneralLayoutControlGroup.Text = "GeneralLayoutControlGroup"
        Me.GeneralLayoutControlGroup.TextVisible = False
        '
        'GeneralConfigLayoutControlGroup
        '
        Me.GeneralConfigLayoutControlGroup.CustomizationFormText = "Configuracion General:"
        Me.GeneralConfigLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProgramNameLayoutControlItem, Me.ProgramSectionNameLayoutControlItem})
        Me.GeneralConfigLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.GeneralConfigLayoutControlGroup.Name = "GeneralConfigLayoutControlGroup"
        Me.GeneralConfigLayoutControlGroup.Size = New System.Drawing.Size(315, 91)
        Me.GeneralConfigLayoutControlGroup.Text = "Configuracion General:"
        '
        'ProgramNameLayoutControlItem
        '
        Me.ProgramNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ProgramNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ProgramNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ProgramNameLayoutControlItem.Control = Me.ProgramNameTextEdit
        Me.ProgramNameLayoutControlItem.CustomizationFormText = "Nombre del Programa:"
        Me.ProgramNameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ProgramNameLayoutControlItem.Name = "ProgramNameLayoutControlItem"
        Me.ProgramNameLayoutControlItem.Size = New System.Drawing.Size(291, 24)
        Me.ProgramNameLayoutControlItem.Text = "Nombre del Programa:"
        Me.ProgramNameLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'ProgramSectionNameLayoutControlItem
        '
        Me.ProgramSectionNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramSectionNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ProgramSectionNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ProgramSectionNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ProgramSectionNameLayoutControlItem.Control = Me.ProgramSectionNameTextEdit
        Me.ProgramSectionNameLayoutControlItem.CustomizationFormText = "Seccion del Programa:"
        Me.ProgramSectionNameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ProgramSectionNameLayoutControlItem.Name = "ProgramSectionNameLayoutControlItem"
        Me.ProgramSectionNameLayoutControlItem.Size = New System.Drawing.Size(291, 24)
        Me.ProgramSectionNameLayoutControlItem.Text = "Seccion del Programa:"
        Me.ProgramSectionNameLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'ConnectionDataLayoutControlGroup
        '
        Me.ConnectionDataLayoutControlGroup.CustomizationFormText = "Datos de la Conexion"
        Me.ConnectionDataLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ServerLayoutControlItem, Me.DatabaseLayoutControlItem, Me.UserNameLayoutControlItem, Me.PasswordLayoutControlItem})
        Me.ConnectionDataLayoutControlGroup.Location = New System.Drawing.Point(0, 91)
        Me.ConnectionDataLayoutControlGroup.Name = "ConnectionDataLayoutControlGroup"
        Me.ConnectionDataLayoutControlGroup.Size = New System.Drawing.Size(315, 158)
        Me.ConnectionDataLayoutControlGroup.Text = "Datos de la Conexion"
        '
        'ServerLayoutControlItem
        '
        Me.ServerLayoutControlItem.Control = Me.ServerTextEdit
        Me.ServerLayoutControlItem.CustomizationFormText = "Servidor:"
        Me.ServerLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ServerLayoutControlItem.Name = "ServerLayoutControlItem"
        Me.ServerLayoutControlItem.Size = New System.Drawing.Size(291, 24)
        Me.ServerLayoutControlItem.Text = "Servidor:"
        Me.ServerLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'DatabaseLayoutControlItem
        '
        Me.DatabaseLayoutControlItem.Control = Me.DatabaseTextEdit
        Me.DatabaseLayoutControlItem.CustomizationFormText = "Base de Datos:"
        Me.DatabaseLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.DatabaseLayoutControlItem.Name = "DatabaseLayoutControlItem"
        Me.DatabaseLayoutControlItem.Size = New System.Drawing.Size(291, 24)
        Me.DatabaseLayoutControlItem.Text = "Base de Datos:"
        Me.DatabaseLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'UserNameLayoutControlItem
        '
        Me.UserNameLayoutControlItem.Control = Me.UserNameTextEdit
        Me.UserNameLayoutControlItem.CustomizationFormText = "Usuario:"
        Me.UserNameLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.UserNameLayoutControlItem.Name = "UserNameLayoutControlItem"
        Me.UserNameLayoutControlItem.Size = New System.Drawing.Size(291, 24)
        Me.UserNameLayoutControlItem.Text = "Usuario:"
        Me.UserNameLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'PasswordLayoutControlItem
        '
        Me.PasswordLayoutControlItem.Control = Me.PasswordTextEdit
        Me.PasswordLayoutControlItem.CustomizationFormText = "Password:"
        Me.PasswordLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.PasswordLayoutControlItem.Name = "PasswordLayoutControlItem"
        Me.PasswordLayoutControlItem.Size = New System.Drawing.Size(291, 43)
        Me.PasswordLayoutControlItem.Text = "Password:"
        Me.PasswordLayoutControlItem.TextSize = New System.Drawing.Size(126, 13)
        '
        'CTRL_SQLDatabaseConnectionXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GeneralLayoutControl)
        Me.Name = "CTRL_SQLDatabaseConnectionXtraUserControl"
        Me.Size = New System.Drawing.Size(335, 269)
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramSectionNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramSectionNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectionDataLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ProgramSectionNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProgramNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GeneralConfigLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProgramNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProgramSectionNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConnectionDataLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ServerLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DatabaseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents UserNameTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents DatabaseTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents ServerTextEdit As DevExpress.XtraEditors.TextEdit
End Class
