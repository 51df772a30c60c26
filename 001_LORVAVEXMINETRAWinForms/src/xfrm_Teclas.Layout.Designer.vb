Partial Class xfrm_Teclas

    ' The designer body of this form was not in the sources: this InitializeComponent creates
    ' the controls the code declares and lays them out plainly.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.PermissionConfigPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.DocumentationSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.DocumentationLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.DocumentationLabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.RibbonSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.RibbonLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.RibbonLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.BitacoraSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.BitacoraLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.BitacoraLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.PermissionConfigSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.PermissionConfigLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.GeneralConfigLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.GeneralConfigSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.BooksConfigLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.BooksConfigSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.UsersPassLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.UsersPassSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuConfigSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ProjectSwitchLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.MenuConfigLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ProjectSwitchSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.BackupSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.BackupLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ExitSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ExitLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.AgendaSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AgendaLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ChangePassSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ChangePassLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.FAQSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FAQLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CalendarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CalendarLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ContactsSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ContactsLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.CalculatorSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CalculatorLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.MessagesSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.MessageLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.AdminLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MediumImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.UrlDocumentationPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.UrlDocumentationLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.DocumentationSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.RibbonSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.BitacoraSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.PermissionConfigSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.GeneralConfigSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.BooksConfigSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.UsersPassSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.MenuConfigSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.ProjectSwitchSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.BackupSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.ExitSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.AgendaSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
        Me.ChangePassSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
        Me.FAQSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
        Me.CalendarSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel15 = New System.Windows.Forms.LinkLabel()
        Me.ContactsSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel16 = New System.Windows.Forms.LinkLabel()
        Me.CalculatorSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel17 = New System.Windows.Forms.LinkLabel()
        Me.MessagesSimpleButto = New DevExpress.XtraEditors.SimpleButton()
        Me.LinkLabel18 = New System.Windows.Forms.LinkLabel()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SuspendLayout()
        Me.DocumentationSimpleButton.Location = New System.Drawing.Point(12, 12)
        Me.DocumentationSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.DocumentationSimpleButton.Name = "DocumentationSimpleButton"
        Me.DocumentationSimpleButton.Text = "Documentation"
        Me.ClientPanel.Controls.Add(Me.DocumentationSimpleButton)
        Me.DocumentationLinkLabel.Location = New System.Drawing.Point(272, 12)
        Me.DocumentationLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.DocumentationLinkLabel.Name = "DocumentationLinkLabel"
        Me.DocumentationLinkLabel.Text = "Documentation"
        Me.ClientPanel.Controls.Add(Me.DocumentationLinkLabel)
        Me.DocumentationLabelControl1.Location = New System.Drawing.Point(532, 12)
        Me.DocumentationLabelControl1.Size = New System.Drawing.Size(250, 24)
        Me.DocumentationLabelControl1.Name = "DocumentationLabelControl1"
        Me.DocumentationLabelControl1.Text = "Documentation Label Control1"
        Me.ClientPanel.Controls.Add(Me.DocumentationLabelControl1)
        Me.RibbonSimpleButton.Location = New System.Drawing.Point(12, 40)
        Me.RibbonSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.RibbonSimpleButton.Name = "RibbonSimpleButton"
        Me.RibbonSimpleButton.Text = "Ribbon"
        Me.ClientPanel.Controls.Add(Me.RibbonSimpleButton)
        Me.RibbonLinkLabel.Location = New System.Drawing.Point(272, 40)
        Me.RibbonLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.RibbonLinkLabel.Name = "RibbonLinkLabel"
        Me.RibbonLinkLabel.Text = "Ribbon"
        Me.ClientPanel.Controls.Add(Me.RibbonLinkLabel)
        Me.RibbonLabelControl.Location = New System.Drawing.Point(532, 40)
        Me.RibbonLabelControl.Size = New System.Drawing.Size(250, 24)
        Me.RibbonLabelControl.Name = "RibbonLabelControl"
        Me.RibbonLabelControl.Text = "Ribbon"
        Me.ClientPanel.Controls.Add(Me.RibbonLabelControl)
        Me.BitacoraSimpleButton.Location = New System.Drawing.Point(12, 68)
        Me.BitacoraSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.BitacoraSimpleButton.Name = "BitacoraSimpleButton"
        Me.BitacoraSimpleButton.Text = "Bitacora"
        Me.ClientPanel.Controls.Add(Me.BitacoraSimpleButton)
        Me.BitacoraLinkLabel.Location = New System.Drawing.Point(272, 68)
        Me.BitacoraLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.BitacoraLinkLabel.Name = "BitacoraLinkLabel"
        Me.BitacoraLinkLabel.Text = "Bitacora"
        Me.ClientPanel.Controls.Add(Me.BitacoraLinkLabel)
        Me.BitacoraLabelControl.Location = New System.Drawing.Point(532, 68)
        Me.BitacoraLabelControl.Size = New System.Drawing.Size(250, 24)
        Me.BitacoraLabelControl.Name = "BitacoraLabelControl"
        Me.BitacoraLabelControl.Text = "Bitacora"
        Me.ClientPanel.Controls.Add(Me.BitacoraLabelControl)
        Me.LabelControl9.Location = New System.Drawing.Point(12, 96)
        Me.LabelControl9.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Text = "Label Control9"
        Me.ClientPanel.Controls.Add(Me.LabelControl9)
        Me.PermissionConfigSimpleButton.Location = New System.Drawing.Point(272, 96)
        Me.PermissionConfigSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.PermissionConfigSimpleButton.Name = "PermissionConfigSimpleButton"
        Me.PermissionConfigSimpleButton.Text = "Permission Config"
        Me.ClientPanel.Controls.Add(Me.PermissionConfigSimpleButton)
        Me.LabelControl10.Location = New System.Drawing.Point(532, 96)
        Me.LabelControl10.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Text = "Label Control10"
        Me.ClientPanel.Controls.Add(Me.LabelControl10)
        Me.PermissionConfigLinkLabel.Location = New System.Drawing.Point(12, 124)
        Me.PermissionConfigLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.PermissionConfigLinkLabel.Name = "PermissionConfigLinkLabel"
        Me.PermissionConfigLinkLabel.Text = "Permission Config"
        Me.ClientPanel.Controls.Add(Me.PermissionConfigLinkLabel)
        Me.GeneralConfigLinkLabel.Location = New System.Drawing.Point(272, 124)
        Me.GeneralConfigLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.GeneralConfigLinkLabel.Name = "GeneralConfigLinkLabel"
        Me.GeneralConfigLinkLabel.Text = "General Config"
        Me.ClientPanel.Controls.Add(Me.GeneralConfigLinkLabel)
        Me.LabelControl12.Location = New System.Drawing.Point(532, 124)
        Me.LabelControl12.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Text = "Label Control12"
        Me.ClientPanel.Controls.Add(Me.LabelControl12)
        Me.GeneralConfigSimpleButton.Location = New System.Drawing.Point(12, 152)
        Me.GeneralConfigSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.GeneralConfigSimpleButton.Name = "GeneralConfigSimpleButton"
        Me.GeneralConfigSimpleButton.Text = "General Config"
        Me.ClientPanel.Controls.Add(Me.GeneralConfigSimpleButton)
        Me.LabelControl13.Location = New System.Drawing.Point(272, 152)
        Me.LabelControl13.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Text = "Label Control13"
        Me.ClientPanel.Controls.Add(Me.LabelControl13)
        Me.BooksConfigLinkLabel.Location = New System.Drawing.Point(532, 152)
        Me.BooksConfigLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.BooksConfigLinkLabel.Name = "BooksConfigLinkLabel"
        Me.BooksConfigLinkLabel.Text = "Books Config"
        Me.ClientPanel.Controls.Add(Me.BooksConfigLinkLabel)
        Me.LabelControl14.Location = New System.Drawing.Point(12, 180)
        Me.LabelControl14.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Text = "Label Control14"
        Me.ClientPanel.Controls.Add(Me.LabelControl14)
        Me.BooksConfigSimpleButton.Location = New System.Drawing.Point(272, 180)
        Me.BooksConfigSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.BooksConfigSimpleButton.Name = "BooksConfigSimpleButton"
        Me.BooksConfigSimpleButton.Text = "Books Config"
        Me.ClientPanel.Controls.Add(Me.BooksConfigSimpleButton)
        Me.LabelControl15.Location = New System.Drawing.Point(532, 180)
        Me.LabelControl15.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Text = "Label Control15"
        Me.ClientPanel.Controls.Add(Me.LabelControl15)
        Me.UsersPassLinkLabel.Location = New System.Drawing.Point(12, 208)
        Me.UsersPassLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.UsersPassLinkLabel.Name = "UsersPassLinkLabel"
        Me.UsersPassLinkLabel.Text = "Users Pass"
        Me.ClientPanel.Controls.Add(Me.UsersPassLinkLabel)
        Me.LabelControl16.Location = New System.Drawing.Point(272, 208)
        Me.LabelControl16.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Text = "Label Control16"
        Me.ClientPanel.Controls.Add(Me.LabelControl16)
        Me.UsersPassSimpleButton.Location = New System.Drawing.Point(532, 208)
        Me.UsersPassSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.UsersPassSimpleButton.Name = "UsersPassSimpleButton"
        Me.UsersPassSimpleButton.Text = "Users Pass"
        Me.ClientPanel.Controls.Add(Me.UsersPassSimpleButton)
        Me.MenuConfigSimpleButton.Location = New System.Drawing.Point(12, 236)
        Me.MenuConfigSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.MenuConfigSimpleButton.Name = "MenuConfigSimpleButton"
        Me.MenuConfigSimpleButton.Text = "Menu Config"
        Me.ClientPanel.Controls.Add(Me.MenuConfigSimpleButton)
        Me.ProjectSwitchLinkLabel.Location = New System.Drawing.Point(272, 236)
        Me.ProjectSwitchLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.ProjectSwitchLinkLabel.Name = "ProjectSwitchLinkLabel"
        Me.ProjectSwitchLinkLabel.Text = "Project Switch"
        Me.ClientPanel.Controls.Add(Me.ProjectSwitchLinkLabel)
        Me.MenuConfigLinkLabel.Location = New System.Drawing.Point(532, 236)
        Me.MenuConfigLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.MenuConfigLinkLabel.Name = "MenuConfigLinkLabel"
        Me.MenuConfigLinkLabel.Text = "Menu Config"
        Me.ClientPanel.Controls.Add(Me.MenuConfigLinkLabel)
        Me.ProjectSwitchSimpleButton.Location = New System.Drawing.Point(12, 264)
        Me.ProjectSwitchSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.ProjectSwitchSimpleButton.Name = "ProjectSwitchSimpleButton"
        Me.ProjectSwitchSimpleButton.Text = "Project Switch"
        Me.ClientPanel.Controls.Add(Me.ProjectSwitchSimpleButton)
        Me.BackupSimpleButton.Location = New System.Drawing.Point(272, 264)
        Me.BackupSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.BackupSimpleButton.Name = "BackupSimpleButton"
        Me.BackupSimpleButton.Text = "Backup"
        Me.ClientPanel.Controls.Add(Me.BackupSimpleButton)
        Me.BackupLinkLabel.Location = New System.Drawing.Point(532, 264)
        Me.BackupLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.BackupLinkLabel.Name = "BackupLinkLabel"
        Me.BackupLinkLabel.Text = "Backup"
        Me.ClientPanel.Controls.Add(Me.BackupLinkLabel)
        Me.LabelControl8.Location = New System.Drawing.Point(12, 292)
        Me.LabelControl8.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Text = "Label Control8"
        Me.ClientPanel.Controls.Add(Me.LabelControl8)
        Me.LabelControl7.Location = New System.Drawing.Point(272, 292)
        Me.LabelControl7.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Text = "Label Control7"
        Me.ClientPanel.Controls.Add(Me.LabelControl7)
        Me.LabelControl6.Location = New System.Drawing.Point(532, 292)
        Me.LabelControl6.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Text = "Label Control6"
        Me.ClientPanel.Controls.Add(Me.LabelControl6)
        Me.LabelControl5.Location = New System.Drawing.Point(12, 320)
        Me.LabelControl5.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Text = "Label Control5"
        Me.ClientPanel.Controls.Add(Me.LabelControl5)
        Me.LabelControl4.Location = New System.Drawing.Point(272, 320)
        Me.LabelControl4.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Label Control4"
        Me.ClientPanel.Controls.Add(Me.LabelControl4)
        Me.LabelControl3.Location = New System.Drawing.Point(532, 320)
        Me.LabelControl3.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Label Control3"
        Me.ClientPanel.Controls.Add(Me.LabelControl3)
        Me.LabelControl2.Location = New System.Drawing.Point(12, 348)
        Me.LabelControl2.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Label Control2"
        Me.ClientPanel.Controls.Add(Me.LabelControl2)
        Me.LabelControl1.Location = New System.Drawing.Point(272, 348)
        Me.LabelControl1.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Label Control1"
        Me.ClientPanel.Controls.Add(Me.LabelControl1)
        Me.ExitSimpleButton.Location = New System.Drawing.Point(532, 348)
        Me.ExitSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.ExitSimpleButton.Name = "ExitSimpleButton"
        Me.ExitSimpleButton.Text = "Exit"
        Me.ClientPanel.Controls.Add(Me.ExitSimpleButton)
        Me.ExitLinkLabel.Location = New System.Drawing.Point(12, 376)
        Me.ExitLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.ExitLinkLabel.Name = "ExitLinkLabel"
        Me.ExitLinkLabel.Text = "Exit"
        Me.ClientPanel.Controls.Add(Me.ExitLinkLabel)
        Me.AgendaSimpleButton.Location = New System.Drawing.Point(272, 376)
        Me.AgendaSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.AgendaSimpleButton.Name = "AgendaSimpleButton"
        Me.AgendaSimpleButton.Text = "Agenda"
        Me.ClientPanel.Controls.Add(Me.AgendaSimpleButton)
        Me.AgendaLinkLabel.Location = New System.Drawing.Point(532, 376)
        Me.AgendaLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.AgendaLinkLabel.Name = "AgendaLinkLabel"
        Me.AgendaLinkLabel.Text = "Agenda"
        Me.ClientPanel.Controls.Add(Me.AgendaLinkLabel)
        Me.ChangePassSimpleButton.Location = New System.Drawing.Point(12, 404)
        Me.ChangePassSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.ChangePassSimpleButton.Name = "ChangePassSimpleButton"
        Me.ChangePassSimpleButton.Text = "Change Pass"
        Me.ClientPanel.Controls.Add(Me.ChangePassSimpleButton)
        Me.ChangePassLinkLabel.Location = New System.Drawing.Point(272, 404)
        Me.ChangePassLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.ChangePassLinkLabel.Name = "ChangePassLinkLabel"
        Me.ChangePassLinkLabel.Text = "Change Pass"
        Me.ClientPanel.Controls.Add(Me.ChangePassLinkLabel)
        Me.FAQSimpleButton.Location = New System.Drawing.Point(532, 404)
        Me.FAQSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.FAQSimpleButton.Name = "FAQSimpleButton"
        Me.FAQSimpleButton.Text = "FAQ"
        Me.ClientPanel.Controls.Add(Me.FAQSimpleButton)
        Me.FAQLinkLabel.Location = New System.Drawing.Point(12, 432)
        Me.FAQLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.FAQLinkLabel.Name = "FAQLinkLabel"
        Me.FAQLinkLabel.Text = "FAQ"
        Me.ClientPanel.Controls.Add(Me.FAQLinkLabel)
        Me.CalendarSimpleButton.Location = New System.Drawing.Point(272, 432)
        Me.CalendarSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.CalendarSimpleButton.Name = "CalendarSimpleButton"
        Me.CalendarSimpleButton.Text = "Calendar"
        Me.ClientPanel.Controls.Add(Me.CalendarSimpleButton)
        Me.CalendarLinkLabel.Location = New System.Drawing.Point(532, 432)
        Me.CalendarLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.CalendarLinkLabel.Name = "CalendarLinkLabel"
        Me.CalendarLinkLabel.Text = "Calendar"
        Me.ClientPanel.Controls.Add(Me.CalendarLinkLabel)
        Me.ContactsSimpleButton.Location = New System.Drawing.Point(12, 460)
        Me.ContactsSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.ContactsSimpleButton.Name = "ContactsSimpleButton"
        Me.ContactsSimpleButton.Text = "Contacts"
        Me.ClientPanel.Controls.Add(Me.ContactsSimpleButton)
        Me.ContactsLinkLabel.Location = New System.Drawing.Point(272, 460)
        Me.ContactsLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.ContactsLinkLabel.Name = "ContactsLinkLabel"
        Me.ContactsLinkLabel.Text = "Contacts"
        Me.ClientPanel.Controls.Add(Me.ContactsLinkLabel)
        Me.CalculatorSimpleButton.Location = New System.Drawing.Point(532, 460)
        Me.CalculatorSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.CalculatorSimpleButton.Name = "CalculatorSimpleButton"
        Me.CalculatorSimpleButton.Text = "Calculator"
        Me.ClientPanel.Controls.Add(Me.CalculatorSimpleButton)
        Me.CalculatorLinkLabel.Location = New System.Drawing.Point(12, 488)
        Me.CalculatorLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.CalculatorLinkLabel.Name = "CalculatorLinkLabel"
        Me.CalculatorLinkLabel.Text = "Calculator"
        Me.ClientPanel.Controls.Add(Me.CalculatorLinkLabel)
        Me.MessagesSimpleButton.Location = New System.Drawing.Point(272, 488)
        Me.MessagesSimpleButton.Size = New System.Drawing.Size(250, 24)
        Me.MessagesSimpleButton.Name = "MessagesSimpleButton"
        Me.MessagesSimpleButton.Text = "Messages"
        Me.ClientPanel.Controls.Add(Me.MessagesSimpleButton)
        Me.MessageLinkLabel.Location = New System.Drawing.Point(532, 488)
        Me.MessageLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.MessageLinkLabel.Name = "MessageLinkLabel"
        Me.MessageLinkLabel.Text = "Message"
        Me.ClientPanel.Controls.Add(Me.MessageLinkLabel)
        Me.UrlDocumentationLinkLabel.Location = New System.Drawing.Point(12, 516)
        Me.UrlDocumentationLinkLabel.Size = New System.Drawing.Size(250, 24)
        Me.UrlDocumentationLinkLabel.Name = "UrlDocumentationLinkLabel"
        Me.UrlDocumentationLinkLabel.Text = "Url Documentation"
        Me.ClientPanel.Controls.Add(Me.UrlDocumentationLinkLabel)
        Me.PictureEdit1.Location = New System.Drawing.Point(272, 516)
        Me.PictureEdit1.Size = New System.Drawing.Size(250, 24)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.ClientPanel.Controls.Add(Me.PictureEdit1)
        Me.DocumentationSimpleButto.Location = New System.Drawing.Point(532, 516)
        Me.DocumentationSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.DocumentationSimpleButto.Name = "DocumentationSimpleButto"
        Me.DocumentationSimpleButto.Text = "Documentation Simple Butto"
        Me.ClientPanel.Controls.Add(Me.DocumentationSimpleButto)
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 544)
        Me.LinkLabel1.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Text = "Link Label1"
        Me.ClientPanel.Controls.Add(Me.LinkLabel1)
        Me.LabelControl11.Location = New System.Drawing.Point(272, 544)
        Me.LabelControl11.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Text = "Label Control11"
        Me.ClientPanel.Controls.Add(Me.LabelControl11)
        Me.RibbonSimpleButto.Location = New System.Drawing.Point(532, 544)
        Me.RibbonSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.RibbonSimpleButto.Name = "RibbonSimpleButto"
        Me.RibbonSimpleButto.Text = "Ribbon Simple Butto"
        Me.ClientPanel.Controls.Add(Me.RibbonSimpleButto)
        Me.LinkLabel2.Location = New System.Drawing.Point(12, 572)
        Me.LinkLabel2.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Text = "Link Label2"
        Me.ClientPanel.Controls.Add(Me.LinkLabel2)
        Me.LabelControl17.Location = New System.Drawing.Point(272, 572)
        Me.LabelControl17.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Text = "Label Control17"
        Me.ClientPanel.Controls.Add(Me.LabelControl17)
        Me.BitacoraSimpleButto.Location = New System.Drawing.Point(532, 572)
        Me.BitacoraSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.BitacoraSimpleButto.Name = "BitacoraSimpleButto"
        Me.BitacoraSimpleButto.Text = "Bitacora Simple Butto"
        Me.ClientPanel.Controls.Add(Me.BitacoraSimpleButto)
        Me.LinkLabel3.Location = New System.Drawing.Point(12, 600)
        Me.LinkLabel3.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Text = "Link Label3"
        Me.ClientPanel.Controls.Add(Me.LinkLabel3)
        Me.LabelControl18.Location = New System.Drawing.Point(272, 600)
        Me.LabelControl18.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Text = "Label Control18"
        Me.ClientPanel.Controls.Add(Me.LabelControl18)
        Me.LabelControl19.Location = New System.Drawing.Point(532, 600)
        Me.LabelControl19.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Text = "Label Control19"
        Me.ClientPanel.Controls.Add(Me.LabelControl19)
        Me.PermissionConfigSimpleButto.Location = New System.Drawing.Point(12, 628)
        Me.PermissionConfigSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.PermissionConfigSimpleButto.Name = "PermissionConfigSimpleButto"
        Me.PermissionConfigSimpleButto.Text = "Permission Config Simple Butto"
        Me.ClientPanel.Controls.Add(Me.PermissionConfigSimpleButto)
        Me.LabelControl20.Location = New System.Drawing.Point(272, 628)
        Me.LabelControl20.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Text = "Label Control20"
        Me.ClientPanel.Controls.Add(Me.LabelControl20)
        Me.LinkLabel4.Location = New System.Drawing.Point(532, 628)
        Me.LinkLabel4.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Text = "Link Label4"
        Me.ClientPanel.Controls.Add(Me.LinkLabel4)
        Me.LinkLabel5.Location = New System.Drawing.Point(12, 656)
        Me.LinkLabel5.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Text = "Link Label5"
        Me.ClientPanel.Controls.Add(Me.LinkLabel5)
        Me.LabelControl21.Location = New System.Drawing.Point(272, 656)
        Me.LabelControl21.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Text = "Label Control21"
        Me.ClientPanel.Controls.Add(Me.LabelControl21)
        Me.GeneralConfigSimpleButto.Location = New System.Drawing.Point(532, 656)
        Me.GeneralConfigSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.GeneralConfigSimpleButto.Name = "GeneralConfigSimpleButto"
        Me.GeneralConfigSimpleButto.Text = "General Config Simple Butto"
        Me.ClientPanel.Controls.Add(Me.GeneralConfigSimpleButto)
        Me.LabelControl22.Location = New System.Drawing.Point(12, 684)
        Me.LabelControl22.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Text = "Label Control22"
        Me.ClientPanel.Controls.Add(Me.LabelControl22)
        Me.LinkLabel6.Location = New System.Drawing.Point(272, 684)
        Me.LinkLabel6.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Text = "Link Label6"
        Me.ClientPanel.Controls.Add(Me.LinkLabel6)
        Me.LabelControl23.Location = New System.Drawing.Point(532, 684)
        Me.LabelControl23.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Text = "Label Control23"
        Me.ClientPanel.Controls.Add(Me.LabelControl23)
        Me.BooksConfigSimpleButto.Location = New System.Drawing.Point(12, 712)
        Me.BooksConfigSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.BooksConfigSimpleButto.Name = "BooksConfigSimpleButto"
        Me.BooksConfigSimpleButto.Text = "Books Config Simple Butto"
        Me.ClientPanel.Controls.Add(Me.BooksConfigSimpleButto)
        Me.LabelControl24.Location = New System.Drawing.Point(272, 712)
        Me.LabelControl24.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Text = "Label Control24"
        Me.ClientPanel.Controls.Add(Me.LabelControl24)
        Me.LinkLabel7.Location = New System.Drawing.Point(532, 712)
        Me.LinkLabel7.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Text = "Link Label7"
        Me.ClientPanel.Controls.Add(Me.LinkLabel7)
        Me.LabelControl25.Location = New System.Drawing.Point(12, 740)
        Me.LabelControl25.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Text = "Label Control25"
        Me.ClientPanel.Controls.Add(Me.LabelControl25)
        Me.UsersPassSimpleButto.Location = New System.Drawing.Point(272, 740)
        Me.UsersPassSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.UsersPassSimpleButto.Name = "UsersPassSimpleButto"
        Me.UsersPassSimpleButto.Text = "Users Pass Simple Butto"
        Me.ClientPanel.Controls.Add(Me.UsersPassSimpleButto)
        Me.MenuConfigSimpleButto.Location = New System.Drawing.Point(532, 740)
        Me.MenuConfigSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.MenuConfigSimpleButto.Name = "MenuConfigSimpleButto"
        Me.MenuConfigSimpleButto.Text = "Menu Config Simple Butto"
        Me.ClientPanel.Controls.Add(Me.MenuConfigSimpleButto)
        Me.LinkLabel8.Location = New System.Drawing.Point(12, 768)
        Me.LinkLabel8.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Text = "Link Label8"
        Me.ClientPanel.Controls.Add(Me.LinkLabel8)
        Me.LinkLabel9.Location = New System.Drawing.Point(272, 768)
        Me.LinkLabel9.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Text = "Link Label9"
        Me.ClientPanel.Controls.Add(Me.LinkLabel9)
        Me.ProjectSwitchSimpleButto.Location = New System.Drawing.Point(532, 768)
        Me.ProjectSwitchSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.ProjectSwitchSimpleButto.Name = "ProjectSwitchSimpleButto"
        Me.ProjectSwitchSimpleButto.Text = "Project Switch Simple Butto"
        Me.ClientPanel.Controls.Add(Me.ProjectSwitchSimpleButto)
        Me.BackupSimpleButto.Location = New System.Drawing.Point(12, 796)
        Me.BackupSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.BackupSimpleButto.Name = "BackupSimpleButto"
        Me.BackupSimpleButto.Text = "Backup Simple Butto"
        Me.ClientPanel.Controls.Add(Me.BackupSimpleButto)
        Me.LinkLabel10.Location = New System.Drawing.Point(272, 796)
        Me.LinkLabel10.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Text = "Link Label10"
        Me.ClientPanel.Controls.Add(Me.LinkLabel10)
        Me.LabelControl26.Location = New System.Drawing.Point(532, 796)
        Me.LabelControl26.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Text = "Label Control26"
        Me.ClientPanel.Controls.Add(Me.LabelControl26)
        Me.LabelControl27.Location = New System.Drawing.Point(12, 824)
        Me.LabelControl27.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Text = "Label Control27"
        Me.ClientPanel.Controls.Add(Me.LabelControl27)
        Me.LabelControl28.Location = New System.Drawing.Point(272, 824)
        Me.LabelControl28.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Text = "Label Control28"
        Me.ClientPanel.Controls.Add(Me.LabelControl28)
        Me.LabelControl29.Location = New System.Drawing.Point(532, 824)
        Me.LabelControl29.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Text = "Label Control29"
        Me.ClientPanel.Controls.Add(Me.LabelControl29)
        Me.LabelControl30.Location = New System.Drawing.Point(12, 852)
        Me.LabelControl30.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Text = "Label Control30"
        Me.ClientPanel.Controls.Add(Me.LabelControl30)
        Me.LabelControl31.Location = New System.Drawing.Point(272, 852)
        Me.LabelControl31.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Text = "Label Control31"
        Me.ClientPanel.Controls.Add(Me.LabelControl31)
        Me.LabelControl32.Location = New System.Drawing.Point(532, 852)
        Me.LabelControl32.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Text = "Label Control32"
        Me.ClientPanel.Controls.Add(Me.LabelControl32)
        Me.LabelControl33.Location = New System.Drawing.Point(12, 880)
        Me.LabelControl33.Size = New System.Drawing.Size(250, 24)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Text = "Label Control33"
        Me.ClientPanel.Controls.Add(Me.LabelControl33)
        Me.ExitSimpleButto.Location = New System.Drawing.Point(272, 880)
        Me.ExitSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.ExitSimpleButto.Name = "ExitSimpleButto"
        Me.ExitSimpleButto.Text = "Exit Simple Butto"
        Me.ClientPanel.Controls.Add(Me.ExitSimpleButto)
        Me.LinkLabel11.Location = New System.Drawing.Point(532, 880)
        Me.LinkLabel11.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Text = "Link Label11"
        Me.ClientPanel.Controls.Add(Me.LinkLabel11)
        Me.AgendaSimpleButto.Location = New System.Drawing.Point(12, 908)
        Me.AgendaSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.AgendaSimpleButto.Name = "AgendaSimpleButto"
        Me.AgendaSimpleButto.Text = "Agenda Simple Butto"
        Me.ClientPanel.Controls.Add(Me.AgendaSimpleButto)
        Me.LinkLabel12.Location = New System.Drawing.Point(272, 908)
        Me.LinkLabel12.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel12.Name = "LinkLabel12"
        Me.LinkLabel12.Text = "Link Label12"
        Me.ClientPanel.Controls.Add(Me.LinkLabel12)
        Me.ChangePassSimpleButto.Location = New System.Drawing.Point(532, 908)
        Me.ChangePassSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.ChangePassSimpleButto.Name = "ChangePassSimpleButto"
        Me.ChangePassSimpleButto.Text = "Change Pass Simple Butto"
        Me.ClientPanel.Controls.Add(Me.ChangePassSimpleButto)
        Me.LinkLabel13.Location = New System.Drawing.Point(12, 936)
        Me.LinkLabel13.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel13.Name = "LinkLabel13"
        Me.LinkLabel13.Text = "Link Label13"
        Me.ClientPanel.Controls.Add(Me.LinkLabel13)
        Me.FAQSimpleButto.Location = New System.Drawing.Point(272, 936)
        Me.FAQSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.FAQSimpleButto.Name = "FAQSimpleButto"
        Me.FAQSimpleButto.Text = "FAQSimple Butto"
        Me.ClientPanel.Controls.Add(Me.FAQSimpleButto)
        Me.LinkLabel14.Location = New System.Drawing.Point(532, 936)
        Me.LinkLabel14.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel14.Name = "LinkLabel14"
        Me.LinkLabel14.Text = "Link Label14"
        Me.ClientPanel.Controls.Add(Me.LinkLabel14)
        Me.CalendarSimpleButto.Location = New System.Drawing.Point(12, 964)
        Me.CalendarSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.CalendarSimpleButto.Name = "CalendarSimpleButto"
        Me.CalendarSimpleButto.Text = "Calendar Simple Butto"
        Me.ClientPanel.Controls.Add(Me.CalendarSimpleButto)
        Me.LinkLabel15.Location = New System.Drawing.Point(272, 964)
        Me.LinkLabel15.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel15.Name = "LinkLabel15"
        Me.LinkLabel15.Text = "Link Label15"
        Me.ClientPanel.Controls.Add(Me.LinkLabel15)
        Me.ContactsSimpleButto.Location = New System.Drawing.Point(532, 964)
        Me.ContactsSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.ContactsSimpleButto.Name = "ContactsSimpleButto"
        Me.ContactsSimpleButto.Text = "Contacts Simple Butto"
        Me.ClientPanel.Controls.Add(Me.ContactsSimpleButto)
        Me.LinkLabel16.Location = New System.Drawing.Point(12, 992)
        Me.LinkLabel16.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel16.Name = "LinkLabel16"
        Me.LinkLabel16.Text = "Link Label16"
        Me.ClientPanel.Controls.Add(Me.LinkLabel16)
        Me.CalculatorSimpleButto.Location = New System.Drawing.Point(272, 992)
        Me.CalculatorSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.CalculatorSimpleButto.Name = "CalculatorSimpleButto"
        Me.CalculatorSimpleButto.Text = "Calculator Simple Butto"
        Me.ClientPanel.Controls.Add(Me.CalculatorSimpleButto)
        Me.LinkLabel17.Location = New System.Drawing.Point(532, 992)
        Me.LinkLabel17.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Text = "Link Label17"
        Me.ClientPanel.Controls.Add(Me.LinkLabel17)
        Me.MessagesSimpleButto.Location = New System.Drawing.Point(12, 1020)
        Me.MessagesSimpleButto.Size = New System.Drawing.Size(250, 24)
        Me.MessagesSimpleButto.Name = "MessagesSimpleButto"
        Me.MessagesSimpleButto.Text = "Messages Simple Butto"
        Me.ClientPanel.Controls.Add(Me.MessagesSimpleButto)
        Me.LinkLabel18.Location = New System.Drawing.Point(272, 1020)
        Me.LinkLabel18.Size = New System.Drawing.Size(250, 24)
        Me.LinkLabel18.Name = "LinkLabel18"
        Me.LinkLabel18.Text = "Link Label18"
        Me.ClientPanel.Controls.Add(Me.LinkLabel18)
        Me.ClientPanel.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Name = "xfrm_Teclas"
        Me.Text = "Herramientas"
        Me.ResumeLayout(False)
    End Sub

End Class
