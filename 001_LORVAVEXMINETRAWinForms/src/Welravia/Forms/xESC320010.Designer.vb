Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC320010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm


    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC320010))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.GeneralWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.OptionTypeLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LogoImageEdit = New DevExpress.XtraEditors.ImageEdit()
        Me.FondoImageEdit = New DevExpress.XtraEditors.ImageEdit()
        Me.AddressTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NombreTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.SmtpWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.TestMailSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.smtploginTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SmtpPortSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ServerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SmtpPassTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SmtpSSLCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BackUpWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.descriptionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.backupFrecuencyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DirectorioRespaldoTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DiasRespaldoAvisosSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.RespaldoAvisosCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Root1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SelectConfigurationWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.UserLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.UserLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.ProxyWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ProxyConfigurationXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.GeneralWizardPage.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.OptionTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoImageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FondoImageEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NombreTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SmtpWizardPage.SuspendLayout()
        CType(Me.GroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.smtploginTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmtpPortSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmtpPassTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmtpSSLCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackUpWizardPage.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.backupFrecuencyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DirectorioRespaldoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiasRespaldoAvisosSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RespaldoAvisosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectConfigurationWizardPage.SuspendLayout()
        CType(Me.UserLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProxyWizardPage.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl.Size = New System.Drawing.Size(782, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.WizardControl1)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 497)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'WizardControl1
        '
        Me.WizardControl1.Controls.Add(Me.WelcomeWizardPage1)
        Me.WizardControl1.Controls.Add(Me.GeneralWizardPage)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPage1)
        Me.WizardControl1.Controls.Add(Me.SmtpWizardPage)
        Me.WizardControl1.Controls.Add(Me.BackUpWizardPage)
        Me.WizardControl1.Controls.Add(Me.SelectConfigurationWizardPage)
        Me.WizardControl1.Controls.Add(Me.ProxyWizardPage)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.FinishText = "&Finalizar"
        Me.WizardControl1.HeaderImage = My.Resources.Resources.LogoMinetra2
        Me.WizardControl1.HelpText = "&Ayuda"
        Me.WizardControl1.Image = My.Resources.Resources.LogoMinetra
        Me.WizardControl1.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.SelectConfigurationWizardPage, Me.GeneralWizardPage, Me.SmtpWizardPage, Me.ProxyWizardPage, Me.BackUpWizardPage, Me.CompletionWizardPage1})
        Me.WizardControl1.PreviousText = "< &Regresar"
        Me.WizardControl1.Size = New System.Drawing.Size(782, 497)
        Me.WizardControl1.Text = "Asistente de Configuracion"
        Me.WizardControl1.TitleImage = My.Resources.Resources.LogoMinetra2
        Me.WizardControl1.UseCancelButton = False
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.AllowCancel = False
        Me.WelcomeWizardPage1.IntroductionText = resources.GetString("WelcomeWizardPage1.IntroductionText")
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.ProceedText = "Para continuar, Presione el botón ""Siguiente"""
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(565, 365)
        Me.WelcomeWizardPage1.Text = "Bienvenido a Minetra"
        '
        'GeneralWizardPage
        '
        Me.GeneralWizardPage.Controls.Add(Me.GroupControl1)
        Me.GeneralWizardPage.DescriptionText = "Aqui se solicita informacion general del sistema, Como imagen de Fondo, un logoti" &
    "po para sus Facturas,reportes etc. "
        Me.GeneralWizardPage.Name = "GeneralWizardPage"
        Me.GeneralWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.GeneralWizardPage.Text = "Configuracion de Minetra"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LayoutControl3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(750, 354)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "General"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.OptionTypeLookUpEdit)
        Me.LayoutControl3.Controls.Add(Me.LogoImageEdit)
        Me.LayoutControl3.Controls.Add(Me.FondoImageEdit)
        Me.LayoutControl3.Controls.Add(Me.AddressTextEdit)
        Me.LayoutControl3.Controls.Add(Me.NombreTextEdit)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl3.Root = Me.LayoutControlGroup3
        Me.LayoutControl3.Size = New System.Drawing.Size(746, 329)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'OptionTypeLookUpEdit
        '
        Me.OptionTypeLookUpEdit.Location = New System.Drawing.Point(182, 36)
        Me.OptionTypeLookUpEdit.MenuManager = Me.RibbonControl
        Me.OptionTypeLookUpEdit.Name = "OptionTypeLookUpEdit"
        Me.OptionTypeLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OptionTypeLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Opcion00", "Nombre")})
        Me.OptionTypeLookUpEdit.Properties.NullText = "[Seleccione una opcion del menu...]"
        Me.OptionTypeLookUpEdit.Size = New System.Drawing.Size(494, 20)
        Me.OptionTypeLookUpEdit.StyleController = Me.LayoutControl3
        Me.OptionTypeLookUpEdit.TabIndex = 16
        '
        'LogoImageEdit
        '
        Me.LogoImageEdit.Location = New System.Drawing.Point(182, 74)
        Me.LogoImageEdit.MenuManager = Me.RibbonControl
        Me.LogoImageEdit.Name = "LogoImageEdit"
        Me.LogoImageEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LogoImageEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.LogoImageEdit.Size = New System.Drawing.Size(494, 20)
        Me.LogoImageEdit.StyleController = Me.LayoutControl3
        ToolTipTitleItem2.Text = "Imagen de Logo"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Selecciona una imagen que se establecerá como logotipo de la empresa."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        Me.LogoImageEdit.SuperTip = SuperToolTip2
        Me.LogoImageEdit.TabIndex = 15
        '
        'FondoImageEdit
        '
        Me.FondoImageEdit.Location = New System.Drawing.Point(182, 98)
        Me.FondoImageEdit.MenuManager = Me.RibbonControl
        Me.FondoImageEdit.Name = "FondoImageEdit"
        Me.FondoImageEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FondoImageEdit.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.FondoImageEdit.Size = New System.Drawing.Size(494, 20)
        Me.FondoImageEdit.StyleController = Me.LayoutControl3
        ToolTipTitleItem4.Text = "Imagen de Fondo"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Selecciona una imagen para fondo de Minetra."
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem7)
        Me.FondoImageEdit.SuperTip = SuperToolTip3
        Me.FondoImageEdit.TabIndex = 14
        '
        'AddressTextEdit
        '
        Me.AddressTextEdit.Location = New System.Drawing.Point(182, 214)
        Me.AddressTextEdit.MenuManager = Me.RibbonControl
        Me.AddressTextEdit.Name = "AddressTextEdit"
        Me.AddressTextEdit.Size = New System.Drawing.Size(494, 20)
        Me.AddressTextEdit.StyleController = Me.LayoutControl3
        ToolTipTitleItem8.Text = "Direccion"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Establece la direccion de la empresa."
        ToolTipTitleItem9.LeftIndent = 6
        ToolTipTitleItem9.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        Me.AddressTextEdit.SuperTip = SuperToolTip5
        Me.AddressTextEdit.TabIndex = 13
        Me.AddressTextEdit.Visible = False
        '
        'NombreTextEdit
        '
        Me.NombreTextEdit.Location = New System.Drawing.Point(182, 12)
        Me.NombreTextEdit.MenuManager = Me.RibbonControl
        Me.NombreTextEdit.Name = "NombreTextEdit"
        Me.NombreTextEdit.Size = New System.Drawing.Size(494, 20)
        Me.NombreTextEdit.StyleController = Me.LayoutControl3
        ToolTipTitleItem10.Text = "Nombre"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Establece el nombre de la empresa."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem10)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.NombreTextEdit.SuperTip = SuperToolTip6
        Me.NombreTextEdit.TabIndex = 12
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem18, Me.LayoutControlItem17, Me.LayoutControlItem16, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.LayoutControlItem14})
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(746, 329)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LogoImageEdit
        Me.LayoutControlItem9.CustomizationFormText = "Imagen de Logo :"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(58, 62)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem9.Text = "Imagen de Logo :"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(109, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.FondoImageEdit
        Me.LayoutControlItem18.CustomizationFormText = "Imagen de Fondo :"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(58, 86)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem18.Text = "Imagen de Fondo :"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(109, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.AddressTextEdit
        Me.LayoutControlItem17.CustomizationFormText = "Direccion :"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(58, 202)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem17.Text = "Direccion :"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(109, 13)
        Me.LayoutControlItem17.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem16.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem16.Control = Me.NombreTextEdit
        Me.LayoutControlItem16.CustomizationFormText = "Nombre Comercial :"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(58, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem16.Text = "Nombre Comercial :"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(109, 13)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(58, 226)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(610, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(668, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(58, 236)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(58, 236)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(0, 236)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(726, 73)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(58, 110)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(610, 92)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(58, 48)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(610, 14)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.OptionTypeLookUpEdit
        Me.LayoutControlItem14.CustomizationFormText = "Opcion del menu :"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(58, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem14.Text = "Opcion del menu :"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(109, 13)
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.FinishText = "Usted ha terminado este asistente de forma correcta."
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(565, 365)
        Me.CompletionWizardPage1.Text = "Completando el Asistente"
        '
        'SmtpWizardPage
        '
        Me.SmtpWizardPage.Controls.Add(Me.GroupControl)
        Me.SmtpWizardPage.DescriptionText = "Es importante llenar la configuracion del servidor de correo de salida."
        Me.SmtpWizardPage.Name = "SmtpWizardPage"
        Me.SmtpWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.SmtpWizardPage.Text = "Configuracion de Minetra"
        '
        'GroupControl
        '
        Me.GroupControl.Controls.Add(Me.LayoutControl1)
        Me.GroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl.Name = "GroupControl"
        Me.GroupControl.Size = New System.Drawing.Size(750, 354)
        Me.GroupControl.TabIndex = 0
        Me.GroupControl.Text = "Configuracion del SMTP"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.TestMailSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.smtploginTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SmtpPortSpinEdit)
        Me.LayoutControl1.Controls.Add(Me.ServerTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SmtpPassTextEdit)
        Me.LayoutControl1.Controls.Add(Me.EmailTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SmtpSSLCheckEdit)
        Me.LayoutControl1.Location = New System.Drawing.Point(16, 72)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(312, 309, 250, 350))
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(660, 142)
        Me.LayoutControl1.TabIndex = 21
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'TestMailSimpleButton
        '
        Me.TestMailSimpleButton.Location = New System.Drawing.Point(519, 100)
        Me.TestMailSimpleButton.Name = "TestMailSimpleButton"
        Me.TestMailSimpleButton.Size = New System.Drawing.Size(129, 22)
        Me.TestMailSimpleButton.StyleController = Me.LayoutControl1
        Me.TestMailSimpleButton.TabIndex = 24
        Me.TestMailSimpleButton.Text = "Probar Correo"
        '
        'smtploginTextEdit
        '
        Me.smtploginTextEdit.EditValue = "correo.salida@example.com"
        Me.smtploginTextEdit.Location = New System.Drawing.Point(115, 36)
        Me.smtploginTextEdit.MenuManager = Me.RibbonControl
        Me.smtploginTextEdit.Name = "smtploginTextEdit"
        Me.smtploginTextEdit.Size = New System.Drawing.Size(219, 20)
        Me.smtploginTextEdit.StyleController = Me.LayoutControl1
        Me.smtploginTextEdit.TabIndex = 23
        '
        'SmtpPortSpinEdit
        '
        Me.SmtpPortSpinEdit.EditValue = New Decimal(New Integer() {587, 0, 0, 0})
        Me.SmtpPortSpinEdit.Location = New System.Drawing.Point(451, 12)
        Me.SmtpPortSpinEdit.Name = "SmtpPortSpinEdit"
        Me.SmtpPortSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SmtpPortSpinEdit.Properties.IsFloatValue = False
        Me.SmtpPortSpinEdit.Properties.Mask.EditMask = "N00"
        Me.SmtpPortSpinEdit.Size = New System.Drawing.Size(197, 20)
        Me.SmtpPortSpinEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Puerto"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Especifique el numero de puerto que se utilizará para enviar los correos electrón" &
    "icos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "SyvaRa"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SmtpPortSpinEdit.SuperTip = SuperToolTip7
        Me.SmtpPortSpinEdit.TabIndex = 9
        '
        'ServerTextEdit
        '
        Me.ServerTextEdit.EditValue = "smtp.gmail.com"
        Me.ServerTextEdit.Location = New System.Drawing.Point(115, 12)
        Me.ServerTextEdit.MenuManager = Me.RibbonControl
        Me.ServerTextEdit.Name = "ServerTextEdit"
        Me.ServerTextEdit.Size = New System.Drawing.Size(219, 20)
        Me.ServerTextEdit.StyleController = Me.LayoutControl1
        Me.ServerTextEdit.TabIndex = 6
        '
        'SmtpPassTextEdit
        '
        Me.SmtpPassTextEdit.EditValue = "<SMTP_PASSWORD>"
        Me.SmtpPassTextEdit.Location = New System.Drawing.Point(451, 36)
        Me.SmtpPassTextEdit.MenuManager = Me.RibbonControl
        Me.SmtpPassTextEdit.Name = "SmtpPassTextEdit"
        Me.SmtpPassTextEdit.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SmtpPassTextEdit.Size = New System.Drawing.Size(197, 20)
        Me.SmtpPassTextEdit.StyleController = Me.LayoutControl1
        Me.SmtpPassTextEdit.TabIndex = 0
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New System.Drawing.Point(115, 100)
        Me.EmailTextEdit.MenuManager = Me.RibbonControl
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Size = New System.Drawing.Size(400, 20)
        Me.EmailTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Text = "Email Administrador"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Establece la cuenta de email de el adinistrador."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.EmailTextEdit.SuperTip = SuperToolTip8
        Me.EmailTextEdit.TabIndex = 4
        '
        'SmtpSSLCheckEdit
        '
        Me.SmtpSSLCheckEdit.EditValue = True
        Me.SmtpSSLCheckEdit.Location = New System.Drawing.Point(12, 60)
        Me.SmtpSSLCheckEdit.MenuManager = Me.RibbonControl
        Me.SmtpSSLCheckEdit.Name = "SmtpSSLCheckEdit"
        Me.SmtpSSLCheckEdit.Properties.Caption = "Activar SSL"
        Me.SmtpSSLCheckEdit.Size = New System.Drawing.Size(503, 20)
        Me.SmtpSSLCheckEdit.StyleController = Me.LayoutControl1
        Me.SmtpSSLCheckEdit.TabIndex = 20
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem3, Me.LayoutControlItem11, Me.EmptySpaceItem2, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(660, 142)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.EmailTextEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 88)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(507, 24)
        Me.LayoutControlItem2.Text = "Email Administrador :"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ServerTextEdit
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(326, 24)
        Me.LayoutControlItem5.Text = "Servidor :"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.SmtpPassTextEdit
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(336, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem6.Text = "Password :"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.SmtpPortSpinEdit
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(336, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem4.Text = "Puerto :"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(326, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(10, 48)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(507, 16)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(507, 48)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(133, 40)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.smtploginTextEdit
        Me.LayoutControlItem3.CustomizationFormText = "Usuario :"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(326, 24)
        Me.LayoutControlItem3.Text = "Usuario :"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.TestMailSimpleButton
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(507, 88)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(133, 34)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 112)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(507, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.SmtpSSLCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(507, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'BackUpWizardPage
        '
        Me.BackUpWizardPage.Controls.Add(Me.GroupControl2)
        Me.BackUpWizardPage.DescriptionText = "Los respaldos del sistema son parte fundamental para la seguridad del mismo."
        Me.BackUpWizardPage.Name = "BackUpWizardPage"
        Me.BackUpWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.BackUpWizardPage.Text = "Configuracion de Minetra"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LayoutControl2)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(750, 354)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Respaldo del Sistema"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.descriptionLabelControl)
        Me.LayoutControl2.Controls.Add(Me.backupFrecuencyComboBoxEdit)
        Me.LayoutControl2.Controls.Add(Me.DirectorioRespaldoTextEdit)
        Me.LayoutControl2.Controls.Add(Me.DiasRespaldoAvisosSpinEdit)
        Me.LayoutControl2.Controls.Add(Me.RespaldoAvisosCheckEdit)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.Root
        Me.LayoutControl2.Size = New System.Drawing.Size(746, 329)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'descriptionLabelControl
        '
        Me.descriptionLabelControl.Location = New System.Drawing.Point(34, 206)
        Me.descriptionLabelControl.Name = "descriptionLabelControl"
        Me.descriptionLabelControl.Size = New System.Drawing.Size(683, 13)
        Me.descriptionLabelControl.StyleController = Me.LayoutControl2
        Me.descriptionLabelControl.TabIndex = 22
        '
        'backupFrecuencyComboBoxEdit
        '
        Me.backupFrecuencyComboBoxEdit.Location = New System.Drawing.Point(254, 172)
        Me.backupFrecuencyComboBoxEdit.MenuManager = Me.RibbonControl
        Me.backupFrecuencyComboBoxEdit.Name = "backupFrecuencyComboBoxEdit"
        Me.backupFrecuencyComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.backupFrecuencyComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.backupFrecuencyComboBoxEdit.Size = New System.Drawing.Size(463, 20)
        Me.backupFrecuencyComboBoxEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem18.Text = "Frecuencia de respaldo"
        ToolTipItem9.Text = "Esta seccion indica el modeo en la que se realizara el respaldo de la base de dat" &
    "os en los procesos de instalación y actualización de productos."
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem18)
        SuperToolTip10.Items.Add(ToolTipItem9)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.backupFrecuencyComboBoxEdit.SuperTip = SuperToolTip10
        Me.backupFrecuencyComboBoxEdit.TabIndex = 21
        '
        'DirectorioRespaldoTextEdit
        '
        Me.DirectorioRespaldoTextEdit.Location = New System.Drawing.Point(254, 103)
        Me.DirectorioRespaldoTextEdit.Name = "DirectorioRespaldoTextEdit"
        Me.DirectorioRespaldoTextEdit.Size = New System.Drawing.Size(463, 20)
        Me.DirectorioRespaldoTextEdit.StyleController = Me.LayoutControl2
        Me.DirectorioRespaldoTextEdit.TabIndex = 19
        '
        'DiasRespaldoAvisosSpinEdit
        '
        Me.DiasRespaldoAvisosSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.DiasRespaldoAvisosSpinEdit.Location = New System.Drawing.Point(667, 79)
        Me.DiasRespaldoAvisosSpinEdit.Name = "DiasRespaldoAvisosSpinEdit"
        Me.DiasRespaldoAvisosSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DiasRespaldoAvisosSpinEdit.Properties.IsFloatValue = False
        Me.DiasRespaldoAvisosSpinEdit.Properties.Mask.EditMask = "N00"
        Me.DiasRespaldoAvisosSpinEdit.Size = New System.Drawing.Size(50, 20)
        Me.DiasRespaldoAvisosSpinEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem19.Text = "Puerto"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Especifique el numero de puerto que se utilizará para enviar los correos electrón" &
    "icos."
        ToolTipTitleItem1.LeftIndent = 6
        ToolTipTitleItem1.Text = "SyvaRa"
        SuperToolTip9.Items.Add(ToolTipTitleItem19)
        SuperToolTip9.Items.Add(ToolTipItem10)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip9.Items.Add(ToolTipTitleItem1)
        Me.DiasRespaldoAvisosSpinEdit.SuperTip = SuperToolTip9
        Me.DiasRespaldoAvisosSpinEdit.TabIndex = 10
        '
        'RespaldoAvisosCheckEdit
        '
        Me.RespaldoAvisosCheckEdit.Location = New System.Drawing.Point(34, 55)
        Me.RespaldoAvisosCheckEdit.Name = "RespaldoAvisosCheckEdit"
        Me.RespaldoAvisosCheckEdit.Properties.Caption = "Mostrar avisos del tiempo que se tiene sin generar Respaldo"
        Me.RespaldoAvisosCheckEdit.Size = New System.Drawing.Size(683, 20)
        Me.RespaldoAvisosCheckEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem5.Text = "Mostrar avisos del tiempo que se tiene sin generar respaldos"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Active esta opcion si usted desea activar los avisos de recordatorio de la genera" &
    "ción de los respaldos."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem5)
        SuperToolTip1.Items.Add(ToolTipItem4)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem6)
        Me.RespaldoAvisosCheckEdit.SuperTip = SuperToolTip1
        Me.RespaldoAvisosCheckEdit.TabIndex = 18
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Root1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(751, 312)
        Me.Root.TextVisible = False
        '
        'Root1
        '
        Me.Root1.CustomizationFormText = "LayoutControlGroup2"
        Me.Root1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root1.GroupBordersVisible = False
        Me.Root1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.EmptySpaceItem11, Me.LayoutControlGroup2})
        Me.Root1.Location = New System.Drawing.Point(0, 0)
        Me.Root1.Name = "Root1"
        Me.Root1.Size = New System.Drawing.Size(731, 292)
        Me.Root1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root1.Text = "Root"
        Me.Root1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "General"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem7, Me.LayoutControlItem8})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(711, 117)
        Me.LayoutControlGroup4.Text = "General"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.RespaldoAvisosCheckEdit
        Me.LayoutControlItem10.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(687, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.DiasRespaldoAvisosSpinEdit
        Me.LayoutControlItem7.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem7.CustomizationFormText = "Dias sin respaldar para empezar los avisos"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(687, 24)
        Me.LayoutControlItem7.Text = "Dias sin respaldar para empezar los avisos"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(628, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.DirectorioRespaldoTextEdit
        Me.LayoutControlItem8.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(687, 24)
        Me.LayoutControlItem8.Text = "Directorio default para generar los Respaldos"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(217, 13)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 213)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(711, 59)
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem15, Me.EmptySpaceItem12})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(711, 96)
        Me.LayoutControlGroup2.Text = "Instalación y actualización de productos"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.backupFrecuencyComboBoxEdit
        Me.LayoutControlItem19.CustomizationFormText = "Modo de respaldo"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(687, 24)
        Me.LayoutControlItem19.Text = "Modo de respaldo"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(217, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.descriptionLabelControl
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(687, 17)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'SelectConfigurationWizardPage
        '
        Me.SelectConfigurationWizardPage.Controls.Add(Me.UserLabelControl)
        Me.SelectConfigurationWizardPage.Controls.Add(Me.UserLookUpEdit)
        Me.SelectConfigurationWizardPage.Controls.Add(Me.RadioGroup1)
        Me.SelectConfigurationWizardPage.DescriptionText = "Seleccione si desea modificar la configuración general o quiere editar la config" &
    "uración general del usuario"
        Me.SelectConfigurationWizardPage.Name = "SelectConfigurationWizardPage"
        Me.SelectConfigurationWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.SelectConfigurationWizardPage.Text = "Seleccion de la configuración a modificar"
        '
        'UserLabelControl
        '
        Me.UserLabelControl.Enabled = False
        Me.UserLabelControl.Location = New System.Drawing.Point(191, 215)
        Me.UserLabelControl.Name = "UserLabelControl"
        Me.UserLabelControl.Size = New System.Drawing.Size(40, 13)
        Me.UserLabelControl.TabIndex = 2
        Me.UserLabelControl.Text = "Usuario:"
        '
        'UserLookUpEdit
        '
        Me.UserLookUpEdit.Enabled = False
        Me.UserLookUpEdit.Location = New System.Drawing.Point(244, 212)
        Me.UserLookUpEdit.MenuManager = Me.RibbonControl
        Me.UserLookUpEdit.Name = "UserLookUpEdit"
        Me.UserLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UserLookUpEdit.Properties.NullText = "[Seleccione un usuario]"
        Me.UserLookUpEdit.Size = New System.Drawing.Size(207, 20)
        Me.UserLookUpEdit.TabIndex = 1
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Location = New System.Drawing.Point(86, 47)
        Me.RadioGroup1.MenuManager = Me.RibbonControl
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Configuración general"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Configuración del usuario")})
        Me.RadioGroup1.Size = New System.Drawing.Size(580, 198)
        Me.RadioGroup1.TabIndex = 0
        '
        'ProxyWizardPage
        '
        Me.ProxyWizardPage.Controls.Add(Me.GroupControl3)
        Me.ProxyWizardPage.DescriptionText = "En caso de contar con un proxy es necesario especificarlo."
        Me.ProxyWizardPage.Name = "ProxyWizardPage"
        Me.ProxyWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.ProxyWizardPage.Text = "Configuracion de Minetra"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.ProxyConfigurationXtraUserControl1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(750, 354)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "Configuración de Proxy"
        '
        'ProxyConfigurationXtraUserControl1
        '
        Me.ProxyConfigurationXtraUserControl1.Location = New System.Drawing.Point(134, 83)
        Me.ProxyConfigurationXtraUserControl1.Name = "ProxyConfigurationXtraUserControl1"
        Me.ProxyConfigurationXtraUserControl1.ProxyDomain = ""
        Me.ProxyConfigurationXtraUserControl1.ProxyPass = Nothing
        Me.ProxyConfigurationXtraUserControl1.ProxyPort = 80
        Me.ProxyConfigurationXtraUserControl1.ProxyServer = Nothing
        Me.ProxyConfigurationXtraUserControl1.ProxyUserName = Nothing
        Me.ProxyConfigurationXtraUserControl1.Size = New System.Drawing.Size(516, 233)
        Me.ProxyConfigurationXtraUserControl1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(12, 84)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(490, 22)
        Me.SimpleButton1.TabIndex = 11
        Me.SimpleButton1.Text = "Probar Correo"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.NombreTextEdit
        Me.LayoutControlItem12.CustomizationFormText = "Nombre Comercial :"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(58, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem16"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem12.Text = "Nombre Comercial :"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(93, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.NombreTextEdit
        Me.LayoutControlItem13.CustomizationFormText = "Nombre Comercial :"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(58, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem16"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem13.Text = "Nombre Comercial :"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(93, 13)
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://toolservice.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(687, 10)
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'xESC320010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.DescripcionFormulario = "Asistente que permite hacer modificaciones a la configuración general de Minetra." &
    ""
        Me.FechaCreacionFormulario = New Date(2019, 5, 13, 13, 17, 53, 0)
        Me.IconOptions.Icon = CType(resources.GetObject("xESC320010.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(792, 580)
        Me.MinimumSize = New System.Drawing.Size(784, 580)
        Me.Name = "xESC320010"
        Me.ProgramadorAutor = "Ing. Juan Pérez"
        Me.Text = "Asistente de configuracion"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.GeneralWizardPage.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.OptionTypeLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoImageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FondoImageEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NombreTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SmtpWizardPage.ResumeLayout(False)
        CType(Me.GroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.smtploginTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmtpPortSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmtpPassTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmtpSSLCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackUpWizardPage.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.backupFrecuencyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DirectorioRespaldoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiasRespaldoAvisosSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RespaldoAvisosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectConfigurationWizardPage.ResumeLayout(False)
        Me.SelectConfigurationWizardPage.PerformLayout()
        CType(Me.UserLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProxyWizardPage.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents GeneralWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SmtpWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SmtpSSLCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmailTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SmtpPortSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ServerTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SmtpPassTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BackUpWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents smtploginTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TestMailSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LogoImageEdit As DevExpress.XtraEditors.ImageEdit
    Friend WithEvents FondoImageEdit As DevExpress.XtraEditors.ImageEdit
    Friend WithEvents AddressTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NombreTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents OptionTypeLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SelectConfigurationWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents UserLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UserLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents ProxyWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ProxyConfigurationXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Common.Controls.ProxyConfigurationXtraUserControl
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents DirectorioRespaldoTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DiasRespaldoAvisosSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents RespaldoAvisosCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Root1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents backupFrecuencyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents descriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
End Class
End Namespace
