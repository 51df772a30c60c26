Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xEBC810010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC810010))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.PolicyWizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.BookSelectionWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnRemoveEnc = New System.Windows.Forms.Button()
        Me.btnAddEnc = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DetailTreeView = New System.Windows.Forms.TreeView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TVEnc = New System.Windows.Forms.TreeView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TV1 = New System.Windows.Forms.TreeView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.BookButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.BookLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.NumericFieldSelectionWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.NumberFieldsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.RemoveIdCapturaButton = New System.Windows.Forms.Button()
        Me.AddIdCapturaButton = New System.Windows.Forms.Button()
        Me.RemoveCreditFieldButton = New System.Windows.Forms.Button()
        Me.AddCreditFieldButton = New System.Windows.Forms.Button()
        Me.RemoveChargeFieldButton = New System.Windows.Forms.Button()
        Me.AddChargeFieldButton = New System.Windows.Forms.Button()
        Me.RemoveGroupFieldButton = New System.Windows.Forms.Button()
        Me.AddGroupFieldButton = New System.Windows.Forms.Button()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.IdCapturaTreeView = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.DetailNumericalGroupBox = New System.Windows.Forms.GroupBox()
        Me.DetailNumericalTreeView = New System.Windows.Forms.TreeView()
        Me.HeaderNumericalsGroupBox = New System.Windows.Forms.GroupBox()
        Me.HeaderNumericalsTreeView = New System.Windows.Forms.TreeView()
        Me.ConfigurationNameWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CodeLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ConfigurationNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ConfigurationNameLabelControl = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PolicyWizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PolicyWizardControl.SuspendLayout()
        Me.BookSelectionWizardPage.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.BookButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NumericFieldSelectionWizardPage.SuspendLayout()
        CType(Me.NumberFieldsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NumberFieldsGroupControl.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        Me.DetailNumericalGroupBox.SuspendLayout()
        Me.HeaderNumericalsGroupBox.SuspendLayout()
        Me.ConfigurationNameWizardPage.SuspendLayout()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigurationNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 54)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PolicyWizardControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 54)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 502)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'PolicyWizardControl
        '
        Me.PolicyWizardControl.Controls.Add(Me.WelcomeWizardPage)
        Me.PolicyWizardControl.Controls.Add(Me.BookSelectionWizardPage)
        Me.PolicyWizardControl.Controls.Add(Me.CompletionWizardPage1)
        Me.PolicyWizardControl.Controls.Add(Me.NumericFieldSelectionWizardPage)
        Me.PolicyWizardControl.Controls.Add(Me.ConfigurationNameWizardPage)
        Me.PolicyWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PolicyWizardControl.HeaderImage = My.Resources.Resources.LogoMinetra2
        Me.PolicyWizardControl.Image = My.Resources.Resources.LogoMinetra
        Me.PolicyWizardControl.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PolicyWizardControl.Location = New System.Drawing.Point(0, 0)
        Me.PolicyWizardControl.Name = "PolicyWizardControl"
        Me.PolicyWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage, Me.BookSelectionWizardPage, Me.NumericFieldSelectionWizardPage, Me.ConfigurationNameWizardPage, Me.CompletionWizardPage1})
        Me.PolicyWizardControl.Size = New System.Drawing.Size(782, 502)
        Me.PolicyWizardControl.Text = "Bienvenido a la configuración de capturas contables"
        Me.PolicyWizardControl.TitleImage = My.Resources.Resources.LogoMinetra21
        '
        'WelcomeWizardPage
        '
        Me.WelcomeWizardPage.IntroductionText = "El siguiente asistente los guiará sobre los pasos para la creación de pantallas d" &
    "e capturas contables."
        Me.WelcomeWizardPage.Name = "WelcomeWizardPage"
        Me.WelcomeWizardPage.Size = New System.Drawing.Size(565, 346)
        Me.WelcomeWizardPage.Text = "Bienvenido al asistente de configuración de capturas contables"
        '
        'BookSelectionWizardPage
        '
        Me.BookSelectionWizardPage.Controls.Add(Me.GroupControl1)
        Me.BookSelectionWizardPage.DescriptionText = resources.GetString("BookSelectionWizardPage.DescriptionText")
        Me.BookSelectionWizardPage.Name = "BookSelectionWizardPage"
        Me.BookSelectionWizardPage.Size = New System.Drawing.Size(750, 357)
        Me.BookSelectionWizardPage.Text = "Selección de book y campos de la plantilla"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.btnRemoveEnc)
        Me.GroupControl1.Controls.Add(Me.btnAddEnc)
        Me.GroupControl1.Controls.Add(Me.btnRemove)
        Me.GroupControl1.Controls.Add(Me.btnAdd)
        Me.GroupControl1.Controls.Add(Me.PanelControl3)
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(750, 357)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Configuración de Captura"
        '
        'btnRemoveEnc
        '
        Me.btnRemoveEnc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRemoveEnc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEnc.Location = New System.Drawing.Point(316, 175)
        Me.btnRemoveEnc.Name = "btnRemoveEnc"
        Me.btnRemoveEnc.Size = New System.Drawing.Size(32, 22)
        Me.btnRemoveEnc.TabIndex = 9
        Me.btnRemoveEnc.Text = "<"
        '
        'btnAddEnc
        '
        Me.btnAddEnc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAddEnc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEnc.Location = New System.Drawing.Point(316, 147)
        Me.btnAddEnc.Name = "btnAddEnc"
        Me.btnAddEnc.Size = New System.Drawing.Size(32, 22)
        Me.btnAddEnc.TabIndex = 8
        Me.btnAddEnc.Text = ">"
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnRemove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(316, 299)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(32, 22)
        Me.btnRemove.TabIndex = 7
        Me.btnRemove.Text = "<"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(316, 271)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(32, 22)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = ">"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupBox2)
        Me.PanelControl3.Location = New System.Drawing.Point(374, 70)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(325, 284)
        Me.PanelControl3.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DetailTreeView)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TVEnc)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 274)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Campos Seleccionados"
        '
        'DetailTreeView
        '
        Me.DetailTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailTreeView.Location = New System.Drawing.Point(10, 174)
        Me.DetailTreeView.Name = "DetailTreeView"
        Me.DetailTreeView.Size = New System.Drawing.Size(280, 94)
        Me.DetailTreeView.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 15)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Sección Detalle"
        '
        'TVEnc
        '
        Me.TVEnc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TVEnc.Location = New System.Drawing.Point(8, 43)
        Me.TVEnc.Name = "TVEnc"
        Me.TVEnc.Size = New System.Drawing.Size(280, 110)
        Me.TVEnc.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Sección Encabezado"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupBox1)
        Me.PanelControl2.Location = New System.Drawing.Point(33, 70)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(248, 279)
        Me.PanelControl2.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TV1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(220, 269)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Todos los Campos"
        '
        'TV1
        '
        Me.TV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TV1.Location = New System.Drawing.Point(3, 17)
        Me.TV1.Name = "TV1"
        Me.TV1.Size = New System.Drawing.Size(214, 249)
        Me.TV1.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.BookButtonEdit)
        Me.PanelControl1.Controls.Add(Me.BookLabelControl)
        Me.PanelControl1.Location = New System.Drawing.Point(33, 24)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(666, 40)
        Me.PanelControl1.TabIndex = 0
        '
        'BookButtonEdit
        '
        Me.BookButtonEdit.Location = New System.Drawing.Point(58, 10)
        Me.BookButtonEdit.MenuManager = Me.RibbonControl
        Me.BookButtonEdit.Name = "BookButtonEdit"
        Me.BookButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.BookButtonEdit.Size = New System.Drawing.Size(209, 20)
        Me.BookButtonEdit.TabIndex = 7
        '
        'BookLabelControl
        '
        Me.BookLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BookLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.BookLabelControl.Location = New System.Drawing.Point(11, 13)
        Me.BookLabelControl.Name = "BookLabelControl"
        Me.BookLabelControl.Size = New System.Drawing.Size(31, 13)
        Me.BookLabelControl.TabIndex = 6
        Me.BookLabelControl.Text = "Book:"
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(565, 369)
        '
        'NumericFieldSelectionWizardPage
        '
        Me.NumericFieldSelectionWizardPage.Controls.Add(Me.NumberFieldsGroupControl)
        Me.NumericFieldSelectionWizardPage.DescriptionText = "Mediante esta opción usted deberá elegir de los campos numéricos cual de los camp" &
    "os servirá para realizar la agrupación de los registros y los campos de cargos y" &
    " abonos."
        Me.NumericFieldSelectionWizardPage.Name = "NumericFieldSelectionWizardPage"
        Me.NumericFieldSelectionWizardPage.Size = New System.Drawing.Size(750, 357)
        Me.NumericFieldSelectionWizardPage.Text = "Selección de campos numéricos"
        '
        'NumberFieldsGroupControl
        '
        Me.NumberFieldsGroupControl.Controls.Add(Me.RemoveIdCapturaButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.AddIdCapturaButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.RemoveCreditFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.AddCreditFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.RemoveChargeFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.AddChargeFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.RemoveGroupFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.AddGroupFieldButton)
        Me.NumberFieldsGroupControl.Controls.Add(Me.PanelControl5)
        Me.NumberFieldsGroupControl.Controls.Add(Me.PanelControl4)
        Me.NumberFieldsGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumberFieldsGroupControl.Location = New System.Drawing.Point(0, 0)
        Me.NumberFieldsGroupControl.Name = "NumberFieldsGroupControl"
        Me.NumberFieldsGroupControl.Size = New System.Drawing.Size(750, 357)
        Me.NumberFieldsGroupControl.TabIndex = 2
        Me.NumberFieldsGroupControl.Text = "Configuración de Captura #2"
        '
        'RemoveIdCapturaButton
        '
        Me.RemoveIdCapturaButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RemoveIdCapturaButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveIdCapturaButton.Location = New System.Drawing.Point(293, 95)
        Me.RemoveIdCapturaButton.Name = "RemoveIdCapturaButton"
        Me.RemoveIdCapturaButton.Size = New System.Drawing.Size(32, 22)
        Me.RemoveIdCapturaButton.TabIndex = 20
        Me.RemoveIdCapturaButton.Text = "<"
        '
        'AddIdCapturaButton
        '
        Me.AddIdCapturaButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddIdCapturaButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddIdCapturaButton.Location = New System.Drawing.Point(293, 75)
        Me.AddIdCapturaButton.Name = "AddIdCapturaButton"
        Me.AddIdCapturaButton.Size = New System.Drawing.Size(32, 22)
        Me.AddIdCapturaButton.TabIndex = 19
        Me.AddIdCapturaButton.Text = ">"
        '
        'RemoveCreditFieldButton
        '
        Me.RemoveCreditFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RemoveCreditFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveCreditFieldButton.Location = New System.Drawing.Point(293, 282)
        Me.RemoveCreditFieldButton.Name = "RemoveCreditFieldButton"
        Me.RemoveCreditFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.RemoveCreditFieldButton.TabIndex = 18
        Me.RemoveCreditFieldButton.Text = "<"
        '
        'AddCreditFieldButton
        '
        Me.AddCreditFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddCreditFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddCreditFieldButton.Location = New System.Drawing.Point(293, 261)
        Me.AddCreditFieldButton.Name = "AddCreditFieldButton"
        Me.AddCreditFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.AddCreditFieldButton.TabIndex = 17
        Me.AddCreditFieldButton.Text = ">"
        '
        'RemoveChargeFieldButton
        '
        Me.RemoveChargeFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RemoveChargeFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveChargeFieldButton.Location = New System.Drawing.Point(293, 228)
        Me.RemoveChargeFieldButton.Name = "RemoveChargeFieldButton"
        Me.RemoveChargeFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.RemoveChargeFieldButton.TabIndex = 16
        Me.RemoveChargeFieldButton.Text = "<"
        '
        'AddChargeFieldButton
        '
        Me.AddChargeFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddChargeFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddChargeFieldButton.Location = New System.Drawing.Point(293, 207)
        Me.AddChargeFieldButton.Name = "AddChargeFieldButton"
        Me.AddChargeFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.AddChargeFieldButton.TabIndex = 15
        Me.AddChargeFieldButton.Text = ">"
        '
        'RemoveGroupFieldButton
        '
        Me.RemoveGroupFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RemoveGroupFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveGroupFieldButton.Location = New System.Drawing.Point(293, 144)
        Me.RemoveGroupFieldButton.Name = "RemoveGroupFieldButton"
        Me.RemoveGroupFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.RemoveGroupFieldButton.TabIndex = 14
        Me.RemoveGroupFieldButton.Text = "<"
        '
        'AddGroupFieldButton
        '
        Me.AddGroupFieldButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AddGroupFieldButton.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddGroupFieldButton.Location = New System.Drawing.Point(293, 123)
        Me.AddGroupFieldButton.Name = "AddGroupFieldButton"
        Me.AddGroupFieldButton.Size = New System.Drawing.Size(32, 22)
        Me.AddGroupFieldButton.TabIndex = 13
        Me.AddGroupFieldButton.Text = ">"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GroupBox4)
        Me.PanelControl5.Location = New System.Drawing.Point(342, 29)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(325, 281)
        Me.PanelControl5.TabIndex = 6
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.IdCapturaTreeView)
        Me.GroupBox4.Controls.Add(Me.TreeView4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.TreeView3)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.TreeView2)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 268)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Campos Seleccionados"
        '
        'IdCapturaTreeView
        '
        Me.IdCapturaTreeView.Location = New System.Drawing.Point(8, 45)
        Me.IdCapturaTreeView.Name = "IdCapturaTreeView"
        Me.IdCapturaTreeView.Size = New System.Drawing.Size(280, 23)
        Me.IdCapturaTreeView.TabIndex = 19
        '
        'TreeView4
        '
        Me.TreeView4.Location = New System.Drawing.Point(10, 226)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(280, 23)
        Me.TreeView4.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Campo ABONOS"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Campo Guardar Id de Captura"
        '
        'TreeView3
        '
        Me.TreeView3.Location = New System.Drawing.Point(11, 180)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(280, 23)
        Me.TreeView3.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Campo CARGOS"
        '
        'TreeView2
        '
        Me.TreeView2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView2.Location = New System.Drawing.Point(8, 91)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(280, 23)
        Me.TreeView2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(223, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Campo Agrupación de Movimientos"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.DetailNumericalGroupBox)
        Me.PanelControl4.Controls.Add(Me.HeaderNumericalsGroupBox)
        Me.PanelControl4.Location = New System.Drawing.Point(22, 39)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(248, 281)
        Me.PanelControl4.TabIndex = 5
        '
        'DetailNumericalGroupBox
        '
        Me.DetailNumericalGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.DetailNumericalGroupBox.Controls.Add(Me.DetailNumericalTreeView)
        Me.DetailNumericalGroupBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailNumericalGroupBox.Location = New System.Drawing.Point(8, 141)
        Me.DetailNumericalGroupBox.Name = "DetailNumericalGroupBox"
        Me.DetailNumericalGroupBox.Size = New System.Drawing.Size(220, 122)
        Me.DetailNumericalGroupBox.TabIndex = 17
        Me.DetailNumericalGroupBox.TabStop = False
        Me.DetailNumericalGroupBox.Text = "Numericos Detalle"
        '
        'DetailNumericalTreeView
        '
        Me.DetailNumericalTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailNumericalTreeView.Location = New System.Drawing.Point(3, 17)
        Me.DetailNumericalTreeView.Name = "DetailNumericalTreeView"
        Me.DetailNumericalTreeView.Size = New System.Drawing.Size(214, 102)
        Me.DetailNumericalTreeView.TabIndex = 0
        '
        'HeaderNumericalsGroupBox
        '
        Me.HeaderNumericalsGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.HeaderNumericalsGroupBox.Controls.Add(Me.HeaderNumericalsTreeView)
        Me.HeaderNumericalsGroupBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderNumericalsGroupBox.Location = New System.Drawing.Point(8, 5)
        Me.HeaderNumericalsGroupBox.Name = "HeaderNumericalsGroupBox"
        Me.HeaderNumericalsGroupBox.Size = New System.Drawing.Size(220, 117)
        Me.HeaderNumericalsGroupBox.TabIndex = 16
        Me.HeaderNumericalsGroupBox.TabStop = False
        Me.HeaderNumericalsGroupBox.Text = "Numericos Encabezado"
        '
        'HeaderNumericalsTreeView
        '
        Me.HeaderNumericalsTreeView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderNumericalsTreeView.Location = New System.Drawing.Point(3, 17)
        Me.HeaderNumericalsTreeView.Name = "HeaderNumericalsTreeView"
        Me.HeaderNumericalsTreeView.Size = New System.Drawing.Size(214, 97)
        Me.HeaderNumericalsTreeView.TabIndex = 0
        '
        'ConfigurationNameWizardPage
        '
        Me.ConfigurationNameWizardPage.Controls.Add(Me.CodeTextEdit)
        Me.ConfigurationNameWizardPage.Controls.Add(Me.CodeLabelControl)
        Me.ConfigurationNameWizardPage.Controls.Add(Me.ConfigurationNameTextEdit)
        Me.ConfigurationNameWizardPage.Controls.Add(Me.ConfigurationNameLabelControl)
        Me.ConfigurationNameWizardPage.DescriptionText = "Escriba el nombre de la configuración de la captura contable."
        Me.ConfigurationNameWizardPage.Name = "ConfigurationNameWizardPage"
        Me.ConfigurationNameWizardPage.Size = New System.Drawing.Size(750, 357)
        Me.ConfigurationNameWizardPage.Text = "Nombre de la configuración"
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(244, 60)
        Me.CodeTextEdit.MenuManager = Me.RibbonControl
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.MaxLength = 50
        Me.CodeTextEdit.Size = New System.Drawing.Size(279, 20)
        ToolTipTitleItem13.Text = "Nombre de la configuración"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Especifique el nombre de la configuración de la captura contable."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Contoso Software"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem13)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.CodeTextEdit.SuperTip = SuperToolTip7
        Me.CodeTextEdit.TabIndex = 26
        '
        'CodeLabelControl
        '
        Me.CodeLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CodeLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.CodeLabelControl.Location = New System.Drawing.Point(194, 63)
        Me.CodeLabelControl.Name = "CodeLabelControl"
        Me.CodeLabelControl.Size = New System.Drawing.Size(34, 13)
        Me.CodeLabelControl.TabIndex = 25
        Me.CodeLabelControl.Text = "Clave:"
        '
        'ConfigurationNameTextEdit
        '
        Me.ConfigurationNameTextEdit.Location = New System.Drawing.Point(244, 89)
        Me.ConfigurationNameTextEdit.MenuManager = Me.RibbonControl
        Me.ConfigurationNameTextEdit.Name = "ConfigurationNameTextEdit"
        Me.ConfigurationNameTextEdit.Properties.MaxLength = 50
        Me.ConfigurationNameTextEdit.Size = New System.Drawing.Size(279, 20)
        ToolTipTitleItem15.Text = "Nombre de la configuración"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Especifique el nombre de la configuración de la captura contable."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Contoso Software"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem14)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ConfigurationNameTextEdit.SuperTip = SuperToolTip8
        Me.ConfigurationNameTextEdit.TabIndex = 24
        '
        'ConfigurationNameLabelControl
        '
        Me.ConfigurationNameLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfigurationNameLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.ConfigurationNameLabelControl.Location = New System.Drawing.Point(71, 92)
        Me.ConfigurationNameLabelControl.Name = "ConfigurationNameLabelControl"
        Me.ConfigurationNameLabelControl.Size = New System.Drawing.Size(157, 13)
        Me.ConfigurationNameLabelControl.TabIndex = 23
        Me.ConfigurationNameLabelControl.Text = "Nombre de la Configuración:"
        '
        'xEBC810010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC810010"
        Me.Text = "CONFIGURACIÓN DE CAPTURA CONTABLE"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PolicyWizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PolicyWizardControl.ResumeLayout(False)
        Me.BookSelectionWizardPage.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.BookButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NumericFieldSelectionWizardPage.ResumeLayout(False)
        CType(Me.NumberFieldsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NumberFieldsGroupControl.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.DetailNumericalGroupBox.ResumeLayout(False)
        Me.HeaderNumericalsGroupBox.ResumeLayout(False)
        Me.ConfigurationNameWizardPage.ResumeLayout(False)
        Me.ConfigurationNameWizardPage.PerformLayout()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigurationNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PolicyWizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents BookSelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRemoveEnc As System.Windows.Forms.Button
    Friend WithEvents btnAddEnc As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DetailTreeView As System.Windows.Forms.TreeView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TVEnc As System.Windows.Forms.TreeView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TV1 As System.Windows.Forms.TreeView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BookButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents BookLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NumericFieldSelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents NumberFieldsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents RemoveIdCapturaButton As System.Windows.Forms.Button
    Friend WithEvents AddIdCapturaButton As System.Windows.Forms.Button
    Friend WithEvents RemoveCreditFieldButton As System.Windows.Forms.Button
    Friend WithEvents AddCreditFieldButton As System.Windows.Forms.Button
    Friend WithEvents RemoveChargeFieldButton As System.Windows.Forms.Button
    Friend WithEvents AddChargeFieldButton As System.Windows.Forms.Button
    Friend WithEvents RemoveGroupFieldButton As System.Windows.Forms.Button
    Friend WithEvents AddGroupFieldButton As System.Windows.Forms.Button
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents IdCapturaTreeView As System.Windows.Forms.TreeView
    Friend WithEvents TreeView4 As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents HeaderNumericalsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderNumericalsTreeView As System.Windows.Forms.TreeView
    Friend WithEvents ConfigurationNameWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents ConfigurationNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ConfigurationNameLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DetailNumericalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DetailNumericalTreeView As System.Windows.Forms.TreeView
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodeLabelControl As DevExpress.XtraEditors.LabelControl
End Class
End Namespace
