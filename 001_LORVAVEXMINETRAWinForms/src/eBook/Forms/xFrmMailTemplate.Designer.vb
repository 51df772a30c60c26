Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xFrmMailTemplate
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As SuperToolTip = New SuperToolTip()
        Dim ToolTipTitleItem3 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim ToolTipItem2 As ToolTipItem = New ToolTipItem()
        Dim ToolTipSeparatorItem2 As ToolTipSeparatorItem = New ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As ToolTipTitleItem = New ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xFrmMailTemplate))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AdjuntarArchivosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.VariablesBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.VariablesRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.DisplayNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SubjectLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BodyLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SendViaMinetraWebServiceCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SubjectTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.DisplayNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.BodyHtmlEditor = New LORVAVEX.MINETRA.WinForms.eBook.HTMLEditor()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LargeImageImageCollection = New DevExpress.Utils.ImageCollection()
        Me.AddFiLabelContresol = New DevExpress.XtraEditors.LabelControl()
        Me.CtL_MailFilesAttached1 = New LORVAVEX.MINETRA.WinForms.eBook.CTL_MailFilesAttached()
        Me.DestinoLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.DestinosTextEdit = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BodyLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SendViaMinetraWebServiceCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DisplayNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LargeImageImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DestinosTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.SendBarButtonItem, Me.AdjuntarArchivosBarButtonItem, Me.ReportBarButtonItem, Me.VariablesBarEditItem})
        Me.RibbonControl.LargeImages = Me.LargeImageImageCollection
        Me.RibbonControl.MaxItemId = 15
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.VariablesRepositoryItemComboBox})
        Me.RibbonControl.Size = New Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.DestinoLabelControl)
        Me.ClientPanel.Controls.Add(Me.DestinosTextEdit)
        Me.ClientPanel.Controls.Add(Me.CtL_MailFilesAttached1)
        Me.ClientPanel.Controls.Add(Me.AddFiLabelContresol)
        Me.ClientPanel.Controls.Add(Me.LabelControl3)
        Me.ClientPanel.Controls.Add(Me.LabelControl2)
        Me.ClientPanel.Controls.Add(Me.LabelControl1)
        Me.ClientPanel.Controls.Add(Me.GroupControl1)
        Me.ClientPanel.Controls.Add(Me.SendViaMinetraWebServiceCheckEdit)
        Me.ClientPanel.Controls.Add(Me.SubjectTextEdit)
        Me.ClientPanel.Controls.Add(Me.EmailTextEdit)
        Me.ClientPanel.Controls.Add(Me.DisplayNameTextEdit)
        Me.ClientPanel.Location = New Point(0, 131)
        Me.ClientPanel.Size = New Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "18-512.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.ToolsRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuracion"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SendBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AdjuntarArchivosBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ReportBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 2
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem5.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Permite guardar la configuración."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip5
        '
        'SendBarButtonItem
        '
        Me.SendBarButtonItem.Caption = "Enviar"
        Me.SendBarButtonItem.Id = 11
        Me.SendBarButtonItem.LargeImageIndex = 0
        Me.SendBarButtonItem.Name = "SendBarButtonItem"
        ToolTipTitleItem7.Text = "Enviar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Envia por correo la configuracion de la plantilla."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem8)
        Me.SendBarButtonItem.SuperTip = SuperToolTip6
        '
        'AdjuntarArchivosBarButtonItem
        '
        Me.AdjuntarArchivosBarButtonItem.Caption = "Adjuntar archivos"
        Me.AdjuntarArchivosBarButtonItem.Id = 12
        Me.AdjuntarArchivosBarButtonItem.ImageIndex = 4
        Me.AdjuntarArchivosBarButtonItem.LargeImageIndex = 3
        Me.AdjuntarArchivosBarButtonItem.Name = "AdjuntarArchivosBarButtonItem"
        '
        'ReportBarButtonItem
        '
        Me.ReportBarButtonItem.Caption = "Adjuntar reportes"
        Me.ReportBarButtonItem.Id = 13
        Me.ReportBarButtonItem.LargeImageIndex = 4
        Me.ReportBarButtonItem.Name = "ReportBarButtonItem"
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.VariablesBarEditItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        Me.ToolsRibbonPageGroup.Visible = False
        '
        'VariablesBarEditItem
        '
        Me.VariablesBarEditItem.Caption = "Variables"
        Me.VariablesBarEditItem.Edit = Me.VariablesRepositoryItemComboBox
        Me.VariablesBarEditItem.Id = 14
        Me.VariablesBarEditItem.Name = "VariablesBarEditItem"
        Me.VariablesBarEditItem.Width = 150
        '
        'VariablesRepositoryItemComboBox
        '
        Me.VariablesRepositoryItemComboBox.AutoHeight = False
        Me.VariablesRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(Global.DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.VariablesRepositoryItemComboBox.Name = "VariablesRepositoryItemComboBox"
        '
        'DisplayNameLayoutControlItem
        '
        Me.DisplayNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.DisplayNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.DisplayNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DisplayNameLayoutControlItem.CustomizationFormText = "Nombre a Desplegar:"
        Me.DisplayNameLayoutControlItem.Location = New Point(0, 0)
        Me.DisplayNameLayoutControlItem.Name = "DisplayNameLayoutControlItem"
        Me.DisplayNameLayoutControlItem.Size = New Size(754, 24)
        Me.DisplayNameLayoutControlItem.Text = "Nombre a Desplegar:"
        Me.DisplayNameLayoutControlItem.TextSize = New Size(117, 13)
        Me.DisplayNameLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.CustomizationFormText = "Nombre a Desplegar:"
        Me.LayoutControlItem1.Location = New Point(0, 0)
        Me.LayoutControlItem1.Name = "DisplayNameLayoutControlItem"
        Me.LayoutControlItem1.Size = New Size(754, 24)
        Me.LayoutControlItem1.Text = "Nombre a Desplegar:"
        Me.LayoutControlItem1.TextSize = New Size(117, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'EmailLayoutControlItem
        '
        Me.EmailLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.EmailLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.EmailLayoutControlItem.CustomizationFormText = "Email:"
        Me.EmailLayoutControlItem.Location = New Point(0, 24)
        Me.EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        Me.EmailLayoutControlItem.Size = New Size(754, 24)
        Me.EmailLayoutControlItem.Text = "Email:"
        Me.EmailLayoutControlItem.TextSize = New Size(117, 13)
        Me.EmailLayoutControlItem.TextToControlDistance = 5
        '
        'SubjectLayoutControlItem
        '
        Me.SubjectLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.SubjectLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.SubjectLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.SubjectLayoutControlItem.CustomizationFormText = "Asunto:"
        Me.SubjectLayoutControlItem.Location = New Point(0, 48)
        Me.SubjectLayoutControlItem.Name = "SubjectLayoutControlItem"
        Me.SubjectLayoutControlItem.Size = New Size(754, 24)
        Me.SubjectLayoutControlItem.Text = "Asunto:"
        Me.SubjectLayoutControlItem.TextSize = New Size(117, 13)
        Me.SubjectLayoutControlItem.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.CustomizationFormText = "Nombre a Desplegar:"
        Me.LayoutControlItem2.Location = New Point(0, 0)
        Me.LayoutControlItem2.Name = "DisplayNameLayoutControlItem"
        Me.LayoutControlItem2.Size = New Size(754, 24)
        Me.LayoutControlItem2.Text = "Nombre a Desplegar:"
        Me.LayoutControlItem2.TextSize = New Size(117, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.CustomizationFormText = "Nombre a Desplegar:"
        Me.LayoutControlItem3.Location = New Point(0, 0)
        Me.LayoutControlItem3.Name = "DisplayNameLayoutControlItem"
        Me.LayoutControlItem3.Size = New Size(754, 24)
        Me.LayoutControlItem3.Text = "Nombre a Desplegar:"
        Me.LayoutControlItem3.TextSize = New Size(117, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'BodyLayoutControlGroup
        '
        Me.BodyLayoutControlGroup.CustomizationFormText = "Cuerpo del Correo"
        Me.BodyLayoutControlGroup.Location = New Point(0, 95)
        Me.BodyLayoutControlGroup.Name = "BodyLayoutControlGroup"
        Me.BodyLayoutControlGroup.OptionsItemText.TextToControlDistance = 5
        Me.BodyLayoutControlGroup.Size = New Size(754, 311)
        Me.BodyLayoutControlGroup.Text = "Cuerpo del Correo"
        '
        'SendViaMinetraWebServiceCheckEdit
        '
        Me.SendViaMinetraWebServiceCheckEdit.Location = New Point(12, 103)
        Me.SendViaMinetraWebServiceCheckEdit.Name = "SendViaMinetraWebServiceCheckEdit"
        Me.SendViaMinetraWebServiceCheckEdit.Properties.Caption = "Enviar usando WebService de Minetra"
        Me.SendViaMinetraWebServiceCheckEdit.Size = New Size(750, 19)
        ToolTipTitleItem3.Text = "Enviar usando WebService de Minetra"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Utilice esta opción cuando tiene problemas de bloqueo de puertos y le conviene que" & _
    " el correo electrónico se envíe utilizando un webservice público de minetra."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.SendViaMinetraWebServiceCheckEdit.SuperTip = SuperToolTip2
        Me.SendViaMinetraWebServiceCheckEdit.TabIndex = 16
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Cuerpo del Correo"
        Me.LayoutControlGroup1.Location = New Point(0, 95)
        Me.LayoutControlGroup1.Name = "BodyLayoutControlGroup"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New Size(754, 311)
        Me.LayoutControlGroup1.Text = "Cuerpo del Correo"
        '
        'SubjectTextEdit
        '
        Me.SubjectTextEdit.Location = New Point(141, 32)
        Me.SubjectTextEdit.Name = "SubjectTextEdit"
        Me.SubjectTextEdit.Properties.MaxLength = 50
        Me.SubjectTextEdit.Size = New Size(629, 20)
        ToolTipTitleItem9.Text = "Asunto"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica el asunto con el cual se enviara el correo electronico"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem10)
        Me.SubjectTextEdit.SuperTip = SuperToolTip3
        Me.SubjectTextEdit.TabIndex = 14
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New Point(520, 6)
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailTextEdit.Properties.Appearance.Options.UseFont = True
        Me.EmailTextEdit.Properties.MaxLength = 80
        Me.EmailTextEdit.Size = New Size(250, 20)
        ToolTipTitleItem11.Text = "Email"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indique el correo electronicom mediante el cual se enviara el correo electronico"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem12)
        Me.EmailTextEdit.SuperTip = SuperToolTip4
        Me.EmailTextEdit.TabIndex = 13
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.DisplayNameLayoutControlItem, Me.EmailLayoutControlItem, Me.SubjectLayoutControlItem, Me.LayoutControlGroup1, Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New Size(774, 426)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'DisplayNameTextEdit
        '
        Me.DisplayNameTextEdit.Location = New Point(141, 6)
        Me.DisplayNameTextEdit.Name = "DisplayNameTextEdit"
        Me.DisplayNameTextEdit.Properties.MaxLength = 50
        Me.DisplayNameTextEdit.Size = New Size(270, 20)
        ToolTipTitleItem1.Text = "Nombre a Desplegar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica el nombre que se desplegara como remitente del correo electronico"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.DisplayNameTextEdit.SuperTip = SuperToolTip1
        Me.DisplayNameTextEdit.TabIndex = 12
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Cuerpo del Correo"
        Me.LayoutControlGroup3.Location = New Point(0, 95)
        Me.LayoutControlGroup3.Name = "BodyLayoutControlGroup"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New Size(754, 311)
        Me.LayoutControlGroup3.Text = "Cuerpo del Correo"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.GroupControl1.Controls.Add(Me.BodyHtmlEditor)
        Me.GroupControl1.Location = New Point(3, 124)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New Size(776, 290)
        Me.GroupControl1.TabIndex = 17
        Me.GroupControl1.Text = "Cuerpo del Correo"
        '
        'BodyHtmlEditor
        '
        Me.BodyHtmlEditor.BodyBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BodyHtmlEditor.BodyInnerHTML = Nothing
        Me.BodyHtmlEditor.BodyInnerText = Nothing
        Me.BodyHtmlEditor.Dock = DockStyle.Fill
        Me.BodyHtmlEditor.Document = Nothing
        Me.BodyHtmlEditor.Location = New Point(2, 21)
        Me.BodyHtmlEditor.Name = "BodyHtmlEditor"
        Me.BodyHtmlEditor.Size = New Size(772, 267)
        Me.BodyHtmlEditor.TabIndex = 11
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Location = New Point(18, 35)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New Size(46, 13)
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "Asunto :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl2.Location = New Point(417, 9)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New Size(97, 13)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Correo de salida :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl3.Location = New Point(18, 9)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New Size(120, 13)
        Me.LabelControl3.TabIndex = 18
        Me.LabelControl3.Text = "Nombre a Desplegar :"
        '
        'LargeImageImageCollection
        '
        Me.LargeImageImageCollection.ImageSize = New Size(32, 32)
        Me.LargeImageImageCollection.ImageStream = CType(resources.GetObject("LargeImageImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageImageCollection.Images.SetKeyName(0, "Mail Read.png")
        Me.LargeImageImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageImageCollection.Images.SetKeyName(2, "Save.png")
        Me.LargeImageImageCollection.Images.SetKeyName(3, "18-512.png")
        Me.LargeImageImageCollection.Images.SetKeyName(4, "1427754494_reports.png")
        '
        'AddFiLabelContresol
        '
        Me.AddFiLabelContresol.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddFiLabelContresol.Location = New Point(18, 60)
        Me.AddFiLabelContresol.Name = "AddFiLabelContresol"
        Me.AddFiLabelContresol.Size = New Size(38, 13)
        Me.AddFiLabelContresol.TabIndex = 20
        Me.AddFiLabelContresol.Text = "Adjunto"
        '
        'CtL_MailFilesAttached1
        '
        Me.CtL_MailFilesAttached1.BackColor = System.Drawing.Color.White
        Me.CtL_MailFilesAttached1.FilesPath = Nothing
        Me.CtL_MailFilesAttached1.Location = New Point(141, 58)
        Me.CtL_MailFilesAttached1.MailTemplateId = 0
        Me.CtL_MailFilesAttached1.Name = "CtL_MailFilesAttached1"
        Me.CtL_MailFilesAttached1.ReportAttached = Nothing
        Me.CtL_MailFilesAttached1.Size = New Size(629, 20)
        Me.CtL_MailFilesAttached1.TabIndex = 21
        '
        'DestinoLabelControl
        '
        Me.DestinoLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DestinoLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.DestinoLabelControl.Location = New Point(18, 87)
        Me.DestinoLabelControl.Name = "DestinoLabelControl"
        Me.DestinoLabelControl.Size = New Size(76, 13)
        Me.DestinoLabelControl.TabIndex = 23
        Me.DestinoLabelControl.Text = "Destinatario :"
        '
        'DestinosTextEdit
        '
        Me.DestinosTextEdit.Location = New Point(141, 84)
        Me.DestinosTextEdit.Name = "DestinosTextEdit"
        Me.DestinosTextEdit.Properties.MaxLength = 50
        Me.DestinosTextEdit.Size = New Size(629, 20)
        ToolTipTitleItem13.Text = "Asunto"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indica el asunto con el cual se enviara el correo electronico"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.DestinosTextEdit.SuperTip = SuperToolTip7
        Me.DestinosTextEdit.TabIndex = 22
        '
        'xFrmMailTemplate
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.ClientSize = New Size(782, 579)
        Me.Name = "xFrmMailTemplate"
        Me.Text = "Configuración de correo electronico"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BodyLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SendViaMinetraWebServiceCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DisplayNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LargeImageImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DestinosTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DisplayNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SubjectLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BodyLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SendViaMinetraWebServiceCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SubjectTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmailTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DisplayNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BodyHtmlEditor As Global.LORVAVEX.MINETRA.WinForms.eBook.HTMLEditor
    Friend WithEvents LargeImageImageCollection As ImageCollection
    Friend WithEvents SendBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AdjuntarArchivosBarButtonItem As BarButtonItem
    Friend WithEvents AddFiLabelContresol As LabelControl
    Friend WithEvents CtL_MailFilesAttached1 As CTL_MailFilesAttached
    Friend WithEvents ReportBarButtonItem As BarButtonItem
    Friend WithEvents VariablesBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents VariablesRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ToolsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DestinoLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DestinosTextEdit As DevExpress.XtraEditors.TextEdit
End Class
End Namespace
