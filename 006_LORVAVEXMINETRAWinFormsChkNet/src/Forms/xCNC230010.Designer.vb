Imports DevExpress.XtraEditors
Imports DevExpress.XtraWizard
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes

Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNC230010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC230010))
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.CreateProjectWizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.ProjectNameWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.PrincipalLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ProjectCodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProjectNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProjectLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProjectInfoLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProjectNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProjectCodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CompletionWizardPage = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.DBConnectionWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.DemoDataSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.WhatIsThisSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CreateProjectXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl()
        Me.InstallSatellitesWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.InstallSatellitesXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.DownloadSatellitesXtraUserControl()
        Me.PredefinedUserWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.BasicCreateAdminUserUserControl1 = New LORVAVEX.MINETRA.WinForms.ABCP.Controls.BasicCreateAdminUserUserControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreateProjectWizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CreateProjectWizardControl.SuspendLayout()
        Me.ProjectNameWizardPage.SuspendLayout()
        CType(Me.PrincipalLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrincipalLayoutControl.SuspendLayout()
        CType(Me.ProjectCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectInfoLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DBConnectionWizardPage.SuspendLayout()
        Me.InstallSatellitesWizardPage.SuspendLayout()
        Me.PredefinedUserWizardPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CreateProjectWizardControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'CreateProjectWizardControl
        '
        Me.CreateProjectWizardControl.Controls.Add(Me.WelcomeWizardPage)
        Me.CreateProjectWizardControl.Controls.Add(Me.ProjectNameWizardPage)
        Me.CreateProjectWizardControl.Controls.Add(Me.CompletionWizardPage)
        Me.CreateProjectWizardControl.Controls.Add(Me.DBConnectionWizardPage)
        Me.CreateProjectWizardControl.Controls.Add(Me.InstallSatellitesWizardPage)
        Me.CreateProjectWizardControl.Controls.Add(Me.PredefinedUserWizardPage)
        Me.CreateProjectWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CreateProjectWizardControl.FinishText = "&Finalizar"
        Me.CreateProjectWizardControl.HeaderImage = My.Resources.Resources.LogoMinetra2
        Me.CreateProjectWizardControl.HelpText = "&Ayuda"
        Me.CreateProjectWizardControl.Image = My.Resources.Resources.LogoMinetra
        Me.CreateProjectWizardControl.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CreateProjectWizardControl.Location = New System.Drawing.Point(0, 0)
        Me.CreateProjectWizardControl.Name = "CreateProjectWizardControl"
        Me.CreateProjectWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage, Me.ProjectNameWizardPage, Me.DBConnectionWizardPage, Me.PredefinedUserWizardPage, Me.InstallSatellitesWizardPage, Me.CompletionWizardPage})
        Me.CreateProjectWizardControl.PreviousText = "< &Regresar"
        Me.CreateProjectWizardControl.ShowHeaderImage = True
        Me.CreateProjectWizardControl.Size = New System.Drawing.Size(782, 499)
        Me.CreateProjectWizardControl.Text = "Asistente para creación de un proyecto"
        Me.CreateProjectWizardControl.TitleImage = My.Resources.Resources.LogoMinetra2
        '
        'WelcomeWizardPage
        '
        Me.WelcomeWizardPage.IntroductionText = resources.GetString("WelcomeWizardPage.IntroductionText")
        Me.WelcomeWizardPage.Name = "WelcomeWizardPage"
        Me.WelcomeWizardPage.ProceedText = "Para continuar, presione el botón [Siguiente]"
        Me.WelcomeWizardPage.Size = New System.Drawing.Size(565, 366)
        Me.WelcomeWizardPage.Text = "Bienvenido al asistente de creación de un proyecto"
        '
        'ProjectNameWizardPage
        '
        Me.ProjectNameWizardPage.Controls.Add(Me.PrincipalLayoutControl)
        Me.ProjectNameWizardPage.DescriptionText = "Indique el nombre y una clave para poder identificar su proyecto."
        Me.ProjectNameWizardPage.Name = "ProjectNameWizardPage"
        Me.ProjectNameWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.ProjectNameWizardPage.Text = "Nombre del Proyecto"
        '
        'PrincipalLayoutControl
        '
        Me.PrincipalLayoutControl.Controls.Add(Me.ProjectCodeTextEdit)
        Me.PrincipalLayoutControl.Controls.Add(Me.ProjectNameTextEdit)
        Me.PrincipalLayoutControl.Location = New System.Drawing.Point(129, 34)
        Me.PrincipalLayoutControl.Name = "PrincipalLayoutControl"
        Me.PrincipalLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.PrincipalLayoutControl.Root = Me.ProjectLayoutControlGroup
        Me.PrincipalLayoutControl.Size = New System.Drawing.Size(467, 123)
        Me.PrincipalLayoutControl.TabIndex = 1
        Me.PrincipalLayoutControl.Text = "LayoutControl1"
        '
        'ProjectCodeTextEdit
        '
        Me.ProjectCodeTextEdit.Location = New System.Drawing.Point(147, 66)
        Me.ProjectCodeTextEdit.Name = "ProjectCodeTextEdit"
        Me.ProjectCodeTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ProjectCodeTextEdit.Properties.MaxLength = 4
        Me.ProjectCodeTextEdit.Size = New System.Drawing.Size(296, 20)
        Me.ProjectCodeTextEdit.StyleController = Me.PrincipalLayoutControl
        ToolTipTitleItem4.Text = "Clave del Proyecto"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Con este campo debe especificar una clave de 4 caracteres la cual le servirán com" & _
            "o clave corta para identificar a su proyecto."
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        Me.ProjectCodeTextEdit.SuperTip = SuperToolTip4
        Me.ProjectCodeTextEdit.TabIndex = 5
        '
        'ProjectNameTextEdit
        '
        Me.ProjectNameTextEdit.Location = New System.Drawing.Point(147, 42)
        Me.ProjectNameTextEdit.Name = "ProjectNameTextEdit"
        Me.ProjectNameTextEdit.Properties.MaxLength = 50
        Me.ProjectNameTextEdit.Size = New System.Drawing.Size(296, 20)
        Me.ProjectNameTextEdit.StyleController = Me.PrincipalLayoutControl
        ToolTipTitleItem6.Text = "Nombre del Proyecto"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indica el nombre con el cual va a identificar el proyecto o sistema que va a crea" & _
            "r a continuación"
        ToolTipTitleItem7.LeftIndent = 6
        ToolTipTitleItem7.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem7)
        Me.ProjectNameTextEdit.SuperTip = SuperToolTip5
        Me.ProjectNameTextEdit.TabIndex = 4
        '
        'ProjectLayoutControlGroup
        '
        Me.ProjectLayoutControlGroup.CustomizationFormText = "LayoutControlGroup1"
        Me.ProjectLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ProjectLayoutControlGroup.GroupBordersVisible = False
        Me.ProjectLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProjectInfoLayoutControlGroup})
        Me.ProjectLayoutControlGroup.Name = "ProjectLayoutControlGroup"
        Me.ProjectLayoutControlGroup.OptionsItemText.TextToControlDistance = 2
        Me.ProjectLayoutControlGroup.Size = New System.Drawing.Size(467, 123)
        Me.ProjectLayoutControlGroup.TextVisible = False
        '
        'ProjectInfoLayoutControlGroup
        '
        Me.ProjectInfoLayoutControlGroup.CustomizationFormText = "Información del proyecto"
        Me.ProjectInfoLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProjectNameLayoutControlItem, Me.ProjectCodeLayoutControlItem})
        Me.ProjectInfoLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ProjectInfoLayoutControlGroup.Name = "ProjectInfoLayoutControlGroup"
        Me.ProjectInfoLayoutControlGroup.OptionsItemText.TextToControlDistance = 2
        Me.ProjectInfoLayoutControlGroup.Size = New System.Drawing.Size(447, 103)
        Me.ProjectInfoLayoutControlGroup.Text = "Información del proyecto"
        '
        'ProjectNameLayoutControlItem
        '
        Me.ProjectNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ProjectNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ProjectNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ProjectNameLayoutControlItem.Control = Me.ProjectNameTextEdit
        Me.ProjectNameLayoutControlItem.CustomizationFormText = "Nombre del Proyecto:"
        Me.ProjectNameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ProjectNameLayoutControlItem.Name = "ProjectNameLayoutControlItem"
        Me.ProjectNameLayoutControlItem.Size = New System.Drawing.Size(423, 24)
        Me.ProjectNameLayoutControlItem.Text = "Nombre del Proyecto:"
        Me.ProjectNameLayoutControlItem.TextSize = New System.Drawing.Size(121, 13)
        '
        'ProjectCodeLayoutControlItem
        '
        Me.ProjectCodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectCodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ProjectCodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ProjectCodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ProjectCodeLayoutControlItem.Control = Me.ProjectCodeTextEdit
        Me.ProjectCodeLayoutControlItem.CustomizationFormText = "Clave del Proyecto:"
        Me.ProjectCodeLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ProjectCodeLayoutControlItem.Name = "ProjectCodeLayoutControlItem"
        Me.ProjectCodeLayoutControlItem.Size = New System.Drawing.Size(423, 37)
        Me.ProjectCodeLayoutControlItem.Text = "Clave del Proyecto:"
        Me.ProjectCodeLayoutControlItem.TextSize = New System.Drawing.Size(121, 13)
        '
        'CompletionWizardPage
        '
        Me.CompletionWizardPage.AllowCancel = False
        Me.CompletionWizardPage.FinishText = resources.GetString("CompletionWizardPage.FinishText")
        Me.CompletionWizardPage.Name = "CompletionWizardPage"
        Me.CompletionWizardPage.ProceedText = "Para finalizar este asistente haga click en el botón [Finalizar]"
        Me.CompletionWizardPage.Size = New System.Drawing.Size(565, 366)
        Me.CompletionWizardPage.Text = "Ha completado el asistente"
        '
        'DBConnectionWizardPage
        '
        Me.DBConnectionWizardPage.Controls.Add(Me.SimpleButton1)
        Me.DBConnectionWizardPage.Controls.Add(Me.DemoDataSimpleButton)
        Me.DBConnectionWizardPage.Controls.Add(Me.WhatIsThisSimpleButton)
        Me.DBConnectionWizardPage.Controls.Add(Me.CreateProjectXtraUserControl1)
        Me.DBConnectionWizardPage.DescriptionText = "Especifique los parametros del servidor SQL Server para poder instalar la base de " & _
            "datos del proyecto."
        Me.DBConnectionWizardPage.Name = "DBConnectionWizardPage"
        Me.DBConnectionWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.DBConnectionWizardPage.Text = "Datos del Servidor SQL Server"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(484, 0)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(138, 23)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "No tengo servidor Propio!"
        '
        'DemoDataSimpleButton
        '
        Me.DemoDataSimpleButton.Location = New System.Drawing.Point(384, 0)
        Me.DemoDataSimpleButton.Name = "DemoDataSimpleButton"
        Me.DemoDataSimpleButton.Size = New System.Drawing.Size(94, 23)
        Me.DemoDataSimpleButton.TabIndex = 2
        Me.DemoDataSimpleButton.Text = "Servidor Minetra"
        Me.DemoDataSimpleButton.Visible = False
        '
        'WhatIsThisSimpleButton
        '
        Me.WhatIsThisSimpleButton.ImageOptions.Image = CType(resources.GetObject("WhatIsThisSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.WhatIsThisSimpleButton.Location = New System.Drawing.Point(628, 2)
        Me.WhatIsThisSimpleButton.Name = "WhatIsThisSimpleButton"
        Me.WhatIsThisSimpleButton.Size = New System.Drawing.Size(24, 20)
        Me.WhatIsThisSimpleButton.TabIndex = 1
        '
        'CreateProjectXtraUserControl1
        '
        Me.CreateProjectXtraUserControl1.AllowSelectDatabaseCreation = True
        Me.CreateProjectXtraUserControl1.CreateDatabases = False
        Me.CreateProjectXtraUserControl1.LicenseInfo = Nothing
        Me.CreateProjectXtraUserControl1.LicenseServiceProxy = Nothing
        Me.CreateProjectXtraUserControl1.Location = New System.Drawing.Point(150, 32)
        Me.CreateProjectXtraUserControl1.Name = "CreateProjectXtraUserControl1"
        Me.CreateProjectXtraUserControl1.ProjectInfo = Nothing
        Me.CreateProjectXtraUserControl1.ReadOnly = True
        Me.CreateProjectXtraUserControl1.ShowProjectInfo = True
        Me.CreateProjectXtraUserControl1.Size = New System.Drawing.Size(472, 292)
        Me.CreateProjectXtraUserControl1.TabIndex = 0
        '
        'InstallSatellitesWizardPage
        '
        Me.InstallSatellitesWizardPage.AllowBack = False
        Me.InstallSatellitesWizardPage.Controls.Add(Me.InstallSatellitesXtraUserControl1)
        Me.InstallSatellitesWizardPage.DescriptionText = "[OPCIONAL] Esta opcion le permite instalar alguno de los programas predefinidos q" & _
            "ue tiene disponible en Minetra."
        Me.InstallSatellitesWizardPage.Name = "InstallSatellitesWizardPage"
        Me.InstallSatellitesWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.InstallSatellitesWizardPage.Text = "¿Desea instalar algún programa predefinido en su proyecto?"
        '
        'InstallSatellitesXtraUserControl1
        '
        Me.InstallSatellitesXtraUserControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.InstallSatellitesXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InstallSatellitesXtraUserControl1.LicenseServiceProxy = Nothing
        Me.InstallSatellitesXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.InstallSatellitesXtraUserControl1.Name = "InstallSatellitesXtraUserControl1"
        Me.InstallSatellitesXtraUserControl1.Project = Nothing
        Me.InstallSatellitesXtraUserControl1.Size = New System.Drawing.Size(750, 354)
        Me.InstallSatellitesXtraUserControl1.TabIndex = 0
        '
        'PredefinedUserWizardPage
        '
        Me.PredefinedUserWizardPage.AllowBack = False
        Me.PredefinedUserWizardPage.AllowCancel = False
        Me.PredefinedUserWizardPage.Controls.Add(Me.BasicCreateAdminUserUserControl1)
        Me.PredefinedUserWizardPage.DescriptionText = "Especifique los datos del usuario administrador de su proyecto."
        Me.PredefinedUserWizardPage.Name = "PredefinedUserWizardPage"
        Me.PredefinedUserWizardPage.Size = New System.Drawing.Size(750, 354)
        Me.PredefinedUserWizardPage.Text = "Datos del usuario Administrador"
        '
        'BasicCreateAdminUserUserControl1
        '
        Me.BasicCreateAdminUserUserControl1.Location = New System.Drawing.Point(185, 33)
        Me.BasicCreateAdminUserUserControl1.Name = "BasicCreateAdminUserUserControl1"
        Me.BasicCreateAdminUserUserControl1.Size = New System.Drawing.Size(348, 207)
        Me.BasicCreateAdminUserUserControl1.TabIndex = 0
        '
        'xCNC230010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCNC230010"
        Me.Text = "Asistente para la creación de un proyecto"
        Me.UrlDocumentation = "http://www.vendor.example/Extranet/FindDocumentation.aspx?MN=Minetra&FN=eBookGene" & _
            "ralRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreateProjectWizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CreateProjectWizardControl.ResumeLayout(False)
        Me.ProjectNameWizardPage.ResumeLayout(False)
        CType(Me.PrincipalLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrincipalLayoutControl.ResumeLayout(False)
        CType(Me.ProjectCodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectInfoLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DBConnectionWizardPage.ResumeLayout(False)
        Me.InstallSatellitesWizardPage.ResumeLayout(False)
        Me.PredefinedUserWizardPage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CreateProjectWizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents ProjectNameWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents DBConnectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents PrincipalLayoutControl As DevExpress.XtraLayout.LayoutControl
    Public WithEvents ProjectCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents ProjectNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProjectLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectInfoLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProjectNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProjectCodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CreateProjectXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl
    Friend WithEvents DemoDataSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents WhatIsThisSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InstallSatellitesWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents InstallSatellitesXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.DownloadSatellitesXtraUserControl
    Friend WithEvents PredefinedUserWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents BasicCreateAdminUserUserControl1 As LORVAVEX.MINETRA.WinForms.ABCP.Controls.BasicCreateAdminUserUserControl
    Friend WithEvents SimpleButton1 As SimpleButton
End Class
End Namespace
