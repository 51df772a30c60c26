Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC740011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows Form Designer generated code"

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC740011))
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
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ValidateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.PasswordTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.UserNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DatabaseTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ServerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DatabaseTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ProgramSectionNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProgramNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GeneralConfigLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProgramNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProgramSectionNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DatabaseTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConnectionDataLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ServerLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DatabaseLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.UserNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PasswordLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramSectionNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramSectionNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectionDataLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.ValidateBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ValidateBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'ValidateBarButtonItem
        '
        Me.ValidateBarButtonItem.Caption = "Validar"
        Me.ValidateBarButtonItem.Id = 9
        Me.ValidateBarButtonItem.LargeImageIndex = 6
        Me.ValidateBarButtonItem.Name = "ValidateBarButtonItem"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 7
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Data 0 Sitemap.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search-Engines.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Data 1 Check.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Save.png")
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.PasswordTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.UserNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.DatabaseTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ServerTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.DatabaseTypeComboBoxEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ProgramSectionNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ProgramNameTextEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.GeneralLayoutControlGroup
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(782, 417)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'PasswordTextEdit
        '
        Me.PasswordTextEdit.Location = New System.Drawing.Point(155, 230)
        Me.PasswordTextEdit.Name = "PasswordTextEdit"
        Me.PasswordTextEdit.Properties.MaxLength = 50
        Me.PasswordTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextEdit.Size = New System.Drawing.Size(603, 20)
        Me.PasswordTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Password"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indique el password que utilizaras para establecer la conexion a la base de datos" &
    ""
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
        Me.UserNameTextEdit.Location = New System.Drawing.Point(155, 206)
        Me.UserNameTextEdit.Name = "UserNameTextEdit"
        Me.UserNameTextEdit.Properties.MaxLength = 50
        Me.UserNameTextEdit.Size = New System.Drawing.Size(603, 20)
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
        Me.DatabaseTextEdit.Location = New System.Drawing.Point(155, 182)
        Me.DatabaseTextEdit.Name = "DatabaseTextEdit"
        Me.DatabaseTextEdit.Properties.MaxLength = 50
        Me.DatabaseTextEdit.Size = New System.Drawing.Size(603, 20)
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
        Me.ServerTextEdit.Location = New System.Drawing.Point(155, 158)
        Me.ServerTextEdit.Name = "ServerTextEdit"
        Me.ServerTextEdit.Properties.MaxLength = 50
        Me.ServerTextEdit.Size = New System.Drawing.Size(603, 20)
        Me.ServerTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "Servidor"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indique la direccion IP o el nombre del servidor al cual se conectara para establecer" &
    " la conexion"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ServerTextEdit.SuperTip = SuperToolTip4
        Me.ServerTextEdit.TabIndex = 6
        '
        'DatabaseTypeComboBoxEdit
        '
        Me.DatabaseTypeComboBoxEdit.Location = New System.Drawing.Point(155, 91)
        Me.DatabaseTypeComboBoxEdit.Name = "DatabaseTypeComboBoxEdit"
        Me.DatabaseTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DatabaseTypeComboBoxEdit.Size = New System.Drawing.Size(603, 20)
        Me.DatabaseTypeComboBoxEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "Tipo de Base de Datos"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indique el tipo de base de datos a utilizar para establecer la conexion."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.DatabaseTypeComboBoxEdit.SuperTip = SuperToolTip5
        Me.DatabaseTypeComboBoxEdit.TabIndex = 7
        '
        'ProgramSectionNameTextEdit
        '
        Me.ProgramSectionNameTextEdit.Location = New System.Drawing.Point(155, 67)
        Me.ProgramSectionNameTextEdit.Name = "ProgramSectionNameTextEdit"
        Me.ProgramSectionNameTextEdit.Properties.MaxLength = 50
        Me.ProgramSectionNameTextEdit.Size = New System.Drawing.Size(603, 20)
        Me.ProgramSectionNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "Seccion del Programa"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Indique la clave que representa la seccion del programa que utilizara esta conexion" &
    ""
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ProgramSectionNameTextEdit.SuperTip = SuperToolTip6
        Me.ProgramSectionNameTextEdit.TabIndex = 6
        '
        'ProgramNameTextEdit
        '
        Me.ProgramNameTextEdit.Location = New System.Drawing.Point(155, 43)
        Me.ProgramNameTextEdit.Name = "ProgramNameTextEdit"
        Me.ProgramNameTextEdit.Properties.MaxLength = 50
        Me.ProgramNameTextEdit.Size = New System.Drawing.Size(603, 20)
        Me.ProgramNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem13.Text = "Nombre del Programa"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indique la clave que representa el programa que utilizara esta conexion"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.ProgramNameTextEdit.SuperTip = SuperToolTip7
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
        Me.GeneralLayoutControlGroup.Size = New System.Drawing.Size(782, 417)
        Me.GeneralLayoutControlGroup.Text = "GeneralLayoutControlGroup"
        Me.GeneralLayoutControlGroup.TextVisible = False
        '
        'GeneralConfigLayoutControlGroup
        '
        Me.GeneralConfigLayoutControlGroup.CustomizationFormText = "Configuracion General:"
        Me.GeneralConfigLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProgramNameLayoutControlItem, Me.ProgramSectionNameLayoutControlItem, Me.DatabaseTypeLayoutControlItem})
        Me.GeneralConfigLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.GeneralConfigLayoutControlGroup.Name = "GeneralConfigLayoutControlGroup"
        Me.GeneralConfigLayoutControlGroup.Size = New System.Drawing.Size(762, 115)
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
        Me.ProgramNameLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.ProgramNameLayoutControlItem.Text = "Nombre del Programa:"
        Me.ProgramNameLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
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
        Me.ProgramSectionNameLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.ProgramSectionNameLayoutControlItem.Text = "Seccion del Programa:"
        Me.ProgramSectionNameLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'DatabaseTypeLayoutControlItem
        '
        Me.DatabaseTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.DatabaseTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.DatabaseTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DatabaseTypeLayoutControlItem.Control = Me.DatabaseTypeComboBoxEdit
        Me.DatabaseTypeLayoutControlItem.CustomizationFormText = "Tipo de Base de Datos:"
        Me.DatabaseTypeLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.DatabaseTypeLayoutControlItem.Name = "DatabaseTypeLayoutControlItem"
        Me.DatabaseTypeLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.DatabaseTypeLayoutControlItem.Text = "Tipo de Base de Datos:"
        Me.DatabaseTypeLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'ConnectionDataLayoutControlGroup
        '
        Me.ConnectionDataLayoutControlGroup.CustomizationFormText = "Datos de la Conexion"
        Me.ConnectionDataLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ServerLayoutControlItem, Me.DatabaseLayoutControlItem, Me.UserNameLayoutControlItem, Me.PasswordLayoutControlItem})
        Me.ConnectionDataLayoutControlGroup.Location = New System.Drawing.Point(0, 115)
        Me.ConnectionDataLayoutControlGroup.Name = "ConnectionDataLayoutControlGroup"
        Me.ConnectionDataLayoutControlGroup.Size = New System.Drawing.Size(762, 282)
        Me.ConnectionDataLayoutControlGroup.Text = "Datos de la Conexion"
        '
        'ServerLayoutControlItem
        '
        Me.ServerLayoutControlItem.Control = Me.ServerTextEdit
        Me.ServerLayoutControlItem.CustomizationFormText = "Servidor:"
        Me.ServerLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ServerLayoutControlItem.Name = "ServerLayoutControlItem"
        Me.ServerLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.ServerLayoutControlItem.Text = "Servidor:"
        Me.ServerLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'DatabaseLayoutControlItem
        '
        Me.DatabaseLayoutControlItem.Control = Me.DatabaseTextEdit
        Me.DatabaseLayoutControlItem.CustomizationFormText = "Base de Datos:"
        Me.DatabaseLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.DatabaseLayoutControlItem.Name = "DatabaseLayoutControlItem"
        Me.DatabaseLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.DatabaseLayoutControlItem.Text = "Base de Datos:"
        Me.DatabaseLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'UserNameLayoutControlItem
        '
        Me.UserNameLayoutControlItem.Control = Me.UserNameTextEdit
        Me.UserNameLayoutControlItem.CustomizationFormText = "Usuario:"
        Me.UserNameLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.UserNameLayoutControlItem.Name = "UserNameLayoutControlItem"
        Me.UserNameLayoutControlItem.Size = New System.Drawing.Size(738, 24)
        Me.UserNameLayoutControlItem.Text = "Usuario:"
        Me.UserNameLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'PasswordLayoutControlItem
        '
        Me.PasswordLayoutControlItem.Control = Me.PasswordTextEdit
        Me.PasswordLayoutControlItem.CustomizationFormText = "Password:"
        Me.PasswordLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.PasswordLayoutControlItem.Name = "PasswordLayoutControlItem"
        Me.PasswordLayoutControlItem.Size = New System.Drawing.Size(738, 167)
        Me.PasswordLayoutControlItem.Text = "Password:"
        Me.PasswordLayoutControlItem.TextSize = New System.Drawing.Size(127, 13)
        '
        'xEBC740011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC740011"
        Me.Text = "Configuración de Conexiones a Base de Datos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.PasswordTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramSectionNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramSectionNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectionDataLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatabaseLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PasswordLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ValidateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents PasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DatabaseTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ServerTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DatabaseTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ProgramSectionNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProgramNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GeneralConfigLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProgramNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProgramSectionNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DatabaseTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConnectionDataLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ServerLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DatabaseLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PasswordLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
#End Region
End Class
End Namespace
