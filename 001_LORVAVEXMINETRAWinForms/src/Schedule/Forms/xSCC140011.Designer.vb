Namespace Schedule.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSCC140011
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
        Me.components = New System.ComponentModel.Container()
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
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim Label1SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim Label1SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim Label1SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim Label1SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC140011))
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.ExecutiveLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.GeneralGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.NotifyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.DelayedActivityLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.HighPriorityCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.StartTimeTimeEdit = New DevExpress.XtraEditors.TimeEdit()
        Me.StartHourLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.StartDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.StartDateLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.StatusComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.StatusLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ActivityTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ActivityTypeLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ExecutiveComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SupervisorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SupervisorLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.EstimatedDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ReprogDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.ReprogDateLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.AssignedToTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AssignedToLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.EndDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.InitialEndLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CreationDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.CreationDateLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.HelpAssignationGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.HelpLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.Help1ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.Help3LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Help2LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Help2LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help3LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help1LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CommentGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.CommentMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ScheduleRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ScheduleBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ScheduleRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AppointmentHistoryNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.AppointmentHistoryNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.AppointmentHistoryNavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralGroupControl.SuspendLayout()
        CType(Me.NotifyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HighPriorityCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartTimeTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SupervisorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstimatedDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EstimatedDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprogDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReprogDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AssignedToTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreationDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreationDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpAssignationGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HelpAssignationGroupControl.SuspendLayout()
        CType(Me.HelpLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HelpLayoutControl.SuspendLayout()
        CType(Me.Help1ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help3LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help2LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help3LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help1LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommentGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CommentGroupControl.SuspendLayout()
        CType(Me.CommentMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentHistoryNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AppointmentHistoryNavBarControl.SuspendLayout()
        Me.AppointmentHistoryNavBarGroupControlContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.ScheduleBarEditItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ScheduleRepositoryItemComboBox})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CommentGroupControl)
        Me.ClientPanel.Controls.Add(Me.HelpAssignationGroupControl)
        Me.ClientPanel.Controls.Add(Me.GeneralGroupControl)
        Me.ClientPanel.Controls.Add(Me.AppointmentHistoryNavBarControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Save24.gif")
        '
        'ExecutiveLabelControl
        '
        Me.ExecutiveLabelControl.Location = New System.Drawing.Point(76, 34)
        Me.ExecutiveLabelControl.Name = "ExecutiveLabelControl"
        Me.ExecutiveLabelControl.Size = New System.Drawing.Size(48, 13)
        Me.ExecutiveLabelControl.TabIndex = 0
        Me.ExecutiveLabelControl.Text = "Ejecutivo:"
        '
        'GeneralGroupControl
        '
        Me.GeneralGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralGroupControl.AppearanceCaption.Options.UseFont = True
        Me.GeneralGroupControl.Controls.Add(Me.NotifyCheckEdit)
        Me.GeneralGroupControl.Controls.Add(Me.DelayedActivityLabelControl)
        Me.GeneralGroupControl.Controls.Add(Me.HighPriorityCheckEdit)
        Me.GeneralGroupControl.Controls.Add(Me.StartTimeTimeEdit)
        Me.GeneralGroupControl.Controls.Add(Me.StartHourLabelControl)
        Me.GeneralGroupControl.Controls.Add(Me.StartDateDateEdit)
        Me.GeneralGroupControl.Controls.Add(Me.StartDateLabelControl)
        Me.GeneralGroupControl.Controls.Add(Me.StatusComboBoxEdit)
        Me.GeneralGroupControl.Controls.Add(Me.StatusLabelControl)
        Me.GeneralGroupControl.Controls.Add(Me.ActivityTypeComboBoxEdit)
        Me.GeneralGroupControl.Controls.Add(Me.ActivityTypeLabelControl)
        Me.GeneralGroupControl.Controls.Add(Me.ExecutiveComboBoxEdit)
        Me.GeneralGroupControl.Controls.Add(Me.ExecutiveLabelControl)
        Me.GeneralGroupControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.GeneralGroupControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralGroupControl.Name = "GeneralGroupControl"
        Me.GeneralGroupControl.Size = New System.Drawing.Size(747, 118)
        Me.GeneralGroupControl.TabIndex = 1
        Me.GeneralGroupControl.Text = "Datos generales del seguimiento"
        '
        'NotifyCheckEdit
        '
        Me.NotifyCheckEdit.EditValue = True
        Me.NotifyCheckEdit.Location = New System.Drawing.Point(589, 92)
        Me.NotifyCheckEdit.MenuManager = Me.RibbonControl
        Me.NotifyCheckEdit.Name = "NotifyCheckEdit"
        Me.NotifyCheckEdit.Properties.Caption = "Notificar Aviso"
        Me.NotifyCheckEdit.Size = New System.Drawing.Size(122, 19)
        Me.NotifyCheckEdit.TabIndex = 12
        '
        'DelayedActivityLabelControl
        '
        Me.DelayedActivityLabelControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DelayedActivityLabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DelayedActivityLabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        Me.DelayedActivityLabelControl.Location = New System.Drawing.Point(490, -2)
        Me.DelayedActivityLabelControl.Name = "DelayedActivityLabelControl"
        Me.DelayedActivityLabelControl.Size = New System.Drawing.Size(160, 19)
        Me.DelayedActivityLabelControl.TabIndex = 11
        Me.DelayedActivityLabelControl.Text = "Actividad retrasada"
        Me.DelayedActivityLabelControl.Visible = False
        '
        'HighPriorityCheckEdit
        '
        Me.HighPriorityCheckEdit.Location = New System.Drawing.Point(391, 91)
        Me.HighPriorityCheckEdit.MenuManager = Me.RibbonControl
        Me.HighPriorityCheckEdit.Name = "HighPriorityCheckEdit"
        Me.HighPriorityCheckEdit.Properties.Caption = "Alta prioridad"
        Me.HighPriorityCheckEdit.Size = New System.Drawing.Size(141, 19)
        ToolTipTitleItem1.Text = "Alta prioridad"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Especifica que la actividad a calendarizar debe ser considerada como una activida" & _
    "d de alta prioridad."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Northwind Software"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.HighPriorityCheckEdit.SuperTip = SuperToolTip1
        Me.HighPriorityCheckEdit.TabIndex = 10
        '
        'StartTimeTimeEdit
        '
        Me.StartTimeTimeEdit.EditValue = New Date(2009, 11, 13, 0, 0, 0, 0)
        Me.StartTimeTimeEdit.Location = New System.Drawing.Point(393, 63)
        Me.StartTimeTimeEdit.MenuManager = Me.RibbonControl
        Me.StartTimeTimeEdit.Name = "StartTimeTimeEdit"
        Me.StartTimeTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.StartTimeTimeEdit.Properties.Mask.EditMask = "t"
        Me.StartTimeTimeEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem3.Text = "Tiempo Inicial"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica la hora en la cual debe iniciar la actividad."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Northwind Software"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.StartTimeTimeEdit.SuperTip = SuperToolTip2
        Me.StartTimeTimeEdit.TabIndex = 9
        '
        'StartHourLabelControl
        '
        Me.StartHourLabelControl.Location = New System.Drawing.Point(360, 60)
        Me.StartHourLabelControl.Name = "StartHourLabelControl"
        Me.StartHourLabelControl.Size = New System.Drawing.Size(27, 13)
        Me.StartHourLabelControl.TabIndex = 8
        Me.StartHourLabelControl.Text = "Hora:"
        '
        'StartDateDateEdit
        '
        Me.StartDateDateEdit.EditValue = Nothing
        Me.StartDateDateEdit.Location = New System.Drawing.Point(393, 37)
        Me.StartDateDateEdit.MenuManager = Me.RibbonControl
        Me.StartDateDateEdit.Name = "StartDateDateEdit"
        Me.StartDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StartDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.StartDateDateEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem5.Text = "Fecha de inicio"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Fecha en la cual debe iniciar la actividad."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Northwind Software"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.StartDateDateEdit.SuperTip = SuperToolTip3
        Me.StartDateDateEdit.TabIndex = 7
        '
        'StartDateLabelControl
        '
        Me.StartDateLabelControl.Location = New System.Drawing.Point(354, 34)
        Me.StartDateLabelControl.Name = "StartDateLabelControl"
        Me.StartDateLabelControl.Size = New System.Drawing.Size(33, 13)
        Me.StartDateLabelControl.TabIndex = 6
        Me.StartDateLabelControl.Text = "Fecha:"
        '
        'StatusComboBoxEdit
        '
        Me.StatusComboBoxEdit.Location = New System.Drawing.Point(130, 89)
        Me.StatusComboBoxEdit.MenuManager = Me.RibbonControl
        Me.StatusComboBoxEdit.Name = "StatusComboBoxEdit"
        Me.StatusComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StatusComboBoxEdit.Properties.Items.AddRange(New Object() {"Programado", "En curso", "Terminado", "Cancelado"})
        Me.StatusComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.StatusComboBoxEdit.Size = New System.Drawing.Size(177, 20)
        ToolTipTitleItem7.Text = "Estatus"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica el estatus de la actividad a calendarizar."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Northwind Software"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.StatusComboBoxEdit.SuperTip = SuperToolTip4
        Me.StatusComboBoxEdit.TabIndex = 5
        '
        'StatusLabelControl
        '
        Me.StatusLabelControl.Location = New System.Drawing.Point(84, 86)
        Me.StatusLabelControl.Name = "StatusLabelControl"
        Me.StatusLabelControl.Size = New System.Drawing.Size(40, 13)
        Me.StatusLabelControl.TabIndex = 4
        Me.StatusLabelControl.Text = "Estatus:"
        '
        'ActivityTypeComboBoxEdit
        '
        Me.ActivityTypeComboBoxEdit.Location = New System.Drawing.Point(130, 63)
        Me.ActivityTypeComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ActivityTypeComboBoxEdit.Name = "ActivityTypeComboBoxEdit"
        Me.ActivityTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ActivityTypeComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ActivityTypeComboBoxEdit.Size = New System.Drawing.Size(177, 20)
        ToolTipTitleItem9.Text = "Tipo de Actividad"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indica el tipo de actividad a calendarizar."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Northwind Software"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ActivityTypeComboBoxEdit.SuperTip = SuperToolTip5
        Me.ActivityTypeComboBoxEdit.TabIndex = 3
        '
        'ActivityTypeLabelControl
        '
        Me.ActivityTypeLabelControl.Location = New System.Drawing.Point(76, 60)
        Me.ActivityTypeLabelControl.Name = "ActivityTypeLabelControl"
        Me.ActivityTypeLabelControl.Size = New System.Drawing.Size(48, 13)
        Me.ActivityTypeLabelControl.TabIndex = 2
        Me.ActivityTypeLabelControl.Text = "Actividad:"
        '
        'ExecutiveComboBoxEdit
        '
        Me.ExecutiveComboBoxEdit.Location = New System.Drawing.Point(130, 37)
        Me.ExecutiveComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ExecutiveComboBoxEdit.Name = "ExecutiveComboBoxEdit"
        Me.ExecutiveComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ExecutiveComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ExecutiveComboBoxEdit.Size = New System.Drawing.Size(177, 20)
        ToolTipTitleItem11.Text = "Ejecutivo"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Indica el ejecutivo a quien se le asigna esta actividad."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Northwind Software"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ExecutiveComboBoxEdit.SuperTip = SuperToolTip6
        Me.ExecutiveComboBoxEdit.TabIndex = 1
        '
        'SupervisorTextEdit
        '
        Me.SupervisorTextEdit.Location = New System.Drawing.Point(104, 143)
        Me.SupervisorTextEdit.MenuManager = Me.RibbonControl
        Me.SupervisorTextEdit.Name = "SupervisorTextEdit"
        Me.SupervisorTextEdit.Properties.ReadOnly = True
        Me.SupervisorTextEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem13.Text = "Supervisor"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indica el nombre del supervisor del ejecutivo a quien se le asigno est actividad."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Northwind Software"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SupervisorTextEdit.SuperTip = SuperToolTip7
        Me.SupervisorTextEdit.TabIndex = 16
        '
        'SupervisorLabelControl
        '
        Me.SupervisorLabelControl.Location = New System.Drawing.Point(43, 146)
        Me.SupervisorLabelControl.Name = "SupervisorLabelControl"
        Me.SupervisorLabelControl.Size = New System.Drawing.Size(55, 13)
        Me.SupervisorLabelControl.TabIndex = 15
        Me.SupervisorLabelControl.Text = "Supervisor:"
        '
        'EstimatedDateDateEdit
        '
        Me.EstimatedDateDateEdit.EditValue = Nothing
        Me.EstimatedDateDateEdit.Location = New System.Drawing.Point(104, 87)
        Me.EstimatedDateDateEdit.MenuManager = Me.RibbonControl
        Me.EstimatedDateDateEdit.Name = "EstimatedDateDateEdit"
        Me.EstimatedDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), Label1SerializableAppearanceObject3, "", Nothing, Nothing, True)})
        Me.EstimatedDateDateEdit.Properties.ReadOnly = True
        Me.EstimatedDateDateEdit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.EstimatedDateDateEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.EstimatedDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EstimatedDateDateEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem15.Text = "Fecha estimada."
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Fecha en la cual se estima se debe terminar la actividad."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Northwind Software"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.EstimatedDateDateEdit.SuperTip = SuperToolTip8
        Me.EstimatedDateDateEdit.TabIndex = 8
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 90)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Fecha Estimada:"
        '
        'ReprogDateDateEdit
        '
        Me.ReprogDateDateEdit.EditValue = Nothing
        Me.ReprogDateDateEdit.Location = New System.Drawing.Point(104, 61)
        Me.ReprogDateDateEdit.MenuManager = Me.RibbonControl
        Me.ReprogDateDateEdit.Name = "ReprogDateDateEdit"
        Me.ReprogDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), Label1SerializableAppearanceObject2, "", Nothing, Nothing, True)})
        Me.ReprogDateDateEdit.Properties.ReadOnly = True
        Me.ReprogDateDateEdit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.ReprogDateDateEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ReprogDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ReprogDateDateEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem17.Text = "Fecha de reprogramacion"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Indica la fecha en la cual la actividad fue reprogramada."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Northwind Software"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.ReprogDateDateEdit.SuperTip = SuperToolTip9
        Me.ReprogDateDateEdit.TabIndex = 6
        '
        'ReprogDateLabelControl
        '
        Me.ReprogDateLabelControl.Location = New System.Drawing.Point(23, 64)
        Me.ReprogDateLabelControl.Name = "ReprogDateLabelControl"
        Me.ReprogDateLabelControl.Size = New System.Drawing.Size(75, 13)
        Me.ReprogDateLabelControl.TabIndex = 5
        Me.ReprogDateLabelControl.Text = "Reprogramada:"
        '
        'AssignedToTextEdit
        '
        Me.AssignedToTextEdit.Location = New System.Drawing.Point(104, 118)
        Me.AssignedToTextEdit.MenuManager = Me.RibbonControl
        Me.AssignedToTextEdit.Name = "AssignedToTextEdit"
        Me.AssignedToTextEdit.Properties.ReadOnly = True
        Me.AssignedToTextEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem19.Text = "Asignado a"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Indica el nombre del ejecutivo a quien esta actividad fue asignada."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Northwind Software"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.AssignedToTextEdit.SuperTip = SuperToolTip10
        Me.AssignedToTextEdit.TabIndex = 14
        '
        'AssignedToLabelControl
        '
        Me.AssignedToLabelControl.Location = New System.Drawing.Point(41, 121)
        Me.AssignedToLabelControl.Name = "AssignedToLabelControl"
        Me.AssignedToLabelControl.Size = New System.Drawing.Size(57, 13)
        Me.AssignedToLabelControl.TabIndex = 13
        Me.AssignedToLabelControl.Text = "Asignado a:"
        '
        'EndDateDateEdit
        '
        Me.EndDateDateEdit.EditValue = Nothing
        Me.EndDateDateEdit.Location = New System.Drawing.Point(104, 35)
        Me.EndDateDateEdit.MenuManager = Me.RibbonControl
        Me.EndDateDateEdit.Name = "EndDateDateEdit"
        Me.EndDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), Label1SerializableAppearanceObject1, "", Nothing, Nothing, True)})
        Me.EndDateDateEdit.Properties.ReadOnly = True
        Me.EndDateDateEdit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.EndDateDateEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.EndDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EndDateDateEdit.Size = New System.Drawing.Size(100, 20)
        Me.EndDateDateEdit.TabIndex = 4
        '
        'InitialEndLabelControl
        '
        Me.InitialEndLabelControl.Location = New System.Drawing.Point(9, 38)
        Me.InitialEndLabelControl.Name = "InitialEndLabelControl"
        Me.InitialEndLabelControl.Size = New System.Drawing.Size(89, 13)
        Me.InitialEndLabelControl.TabIndex = 3
        Me.InitialEndLabelControl.Text = "Terminación inicial:"
        '
        'CreationDateDateEdit
        '
        Me.CreationDateDateEdit.EditValue = Nothing
        Me.CreationDateDateEdit.Location = New System.Drawing.Point(104, 9)
        Me.CreationDateDateEdit.MenuManager = Me.RibbonControl
        Me.CreationDateDateEdit.Name = "CreationDateDateEdit"
        Me.CreationDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, False, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), Label1SerializableAppearanceObject4, "", Nothing, Nothing, True)})
        Me.CreationDateDateEdit.Properties.ReadOnly = True
        Me.CreationDateDateEdit.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.CreationDateDateEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CreationDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.CreationDateDateEdit.Size = New System.Drawing.Size(100, 20)
        ToolTipTitleItem21.Text = "Fecha de alta."
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Fecha en la cual se creo esta actividad."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Northwind Software"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.CreationDateDateEdit.SuperTip = SuperToolTip11
        Me.CreationDateDateEdit.TabIndex = 2
        '
        'CreationDateLabelControl
        '
        Me.CreationDateLabelControl.Location = New System.Drawing.Point(29, 12)
        Me.CreationDateLabelControl.Name = "CreationDateLabelControl"
        Me.CreationDateLabelControl.Size = New System.Drawing.Size(69, 13)
        Me.CreationDateLabelControl.TabIndex = 1
        Me.CreationDateLabelControl.Text = "Fecha de alta:"
        '
        'HelpAssignationGroupControl
        '
        Me.HelpAssignationGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpAssignationGroupControl.AppearanceCaption.Options.UseFont = True
        Me.HelpAssignationGroupControl.Controls.Add(Me.HelpLayoutControl)
        Me.HelpAssignationGroupControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HelpAssignationGroupControl.Location = New System.Drawing.Point(0, 118)
        Me.HelpAssignationGroupControl.Name = "HelpAssignationGroupControl"
        Me.HelpAssignationGroupControl.Size = New System.Drawing.Size(747, 81)
        Me.HelpAssignationGroupControl.TabIndex = 3
        Me.HelpAssignationGroupControl.Text = "Asignar a"
        Me.HelpAssignationGroupControl.Visible = False
        '
        'HelpLayoutControl
        '
        Me.HelpLayoutControl.Controls.Add(Me.Help1ButtonEdit)
        Me.HelpLayoutControl.Controls.Add(Me.Help3LookUpEdit)
        Me.HelpLayoutControl.Controls.Add(Me.Help2LookUpEdit)
        Me.HelpLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpLayoutControl.Location = New System.Drawing.Point(2, 27)
        Me.HelpLayoutControl.Name = "HelpLayoutControl"
        Me.HelpLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.HelpLayoutControl.Root = Me.LayoutControlGroup1
        Me.HelpLayoutControl.Size = New System.Drawing.Size(743, 52)
        Me.HelpLayoutControl.TabIndex = 6
        Me.HelpLayoutControl.Text = "LayoutControl1"
        '
        'Help1ButtonEdit
        '
        Me.Help1ButtonEdit.Location = New System.Drawing.Point(132, 12)
        Me.Help1ButtonEdit.MenuManager = Me.RibbonControl
        Me.Help1ButtonEdit.Name = "Help1ButtonEdit"
        Me.Help1ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Help1ButtonEdit.Size = New System.Drawing.Size(121, 20)
        Me.Help1ButtonEdit.StyleController = Me.HelpLayoutControl
        Me.Help1ButtonEdit.TabIndex = 6
        '
        'Help3LookUpEdit
        '
        Me.Help3LookUpEdit.Location = New System.Drawing.Point(617, 12)
        Me.Help3LookUpEdit.MenuManager = Me.RibbonControl
        Me.Help3LookUpEdit.Name = "Help3LookUpEdit"
        Me.Help3LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help3LookUpEdit.Size = New System.Drawing.Size(114, 20)
        Me.Help3LookUpEdit.StyleController = Me.HelpLayoutControl
        Me.Help3LookUpEdit.TabIndex = 5
        Me.Help3LookUpEdit.Visible = False
        '
        'Help2LookUpEdit
        '
        Me.Help2LookUpEdit.Location = New System.Drawing.Point(377, 12)
        Me.Help2LookUpEdit.MenuManager = Me.RibbonControl
        Me.Help2LookUpEdit.Name = "Help2LookUpEdit"
        Me.Help2LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help2LookUpEdit.Size = New System.Drawing.Size(116, 20)
        Me.Help2LookUpEdit.StyleController = Me.HelpLayoutControl
        Me.Help2LookUpEdit.TabIndex = 3
        Me.Help2LookUpEdit.Visible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Help2LayoutControlItem, Me.Help3LayoutControlItem, Me.Help1LayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(743, 52)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Help2LayoutControlItem
        '
        Me.Help2LayoutControlItem.Control = Me.Help2LookUpEdit
        Me.Help2LayoutControlItem.CustomizationFormText = "Help2LayoutControlItem"
        Me.Help2LayoutControlItem.Location = New System.Drawing.Point(245, 0)
        Me.Help2LayoutControlItem.Name = "Help2LayoutControlItem"
        Me.Help2LayoutControlItem.Size = New System.Drawing.Size(240, 32)
        Me.Help2LayoutControlItem.Text = "Help2LayoutControlItem"
        Me.Help2LayoutControlItem.TextSize = New System.Drawing.Size(117, 13)
        Me.Help2LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Help3LayoutControlItem
        '
        Me.Help3LayoutControlItem.Control = Me.Help3LookUpEdit
        Me.Help3LayoutControlItem.CustomizationFormText = "Help3LayoutControlItem"
        Me.Help3LayoutControlItem.Location = New System.Drawing.Point(485, 0)
        Me.Help3LayoutControlItem.Name = "Help3LayoutControlItem"
        Me.Help3LayoutControlItem.Size = New System.Drawing.Size(238, 32)
        Me.Help3LayoutControlItem.Text = "Help3LayoutControlItem"
        Me.Help3LayoutControlItem.TextSize = New System.Drawing.Size(117, 13)
        Me.Help3LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Help1LayoutControlItem
        '
        Me.Help1LayoutControlItem.Control = Me.Help1ButtonEdit
        Me.Help1LayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.Help1LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Help1LayoutControlItem.Name = "Help1LayoutControlItem"
        Me.Help1LayoutControlItem.Size = New System.Drawing.Size(245, 32)
        Me.Help1LayoutControlItem.Text = "Help1LayoutControlItem"
        Me.Help1LayoutControlItem.TextSize = New System.Drawing.Size(117, 13)
        '
        'CommentGroupControl
        '
        Me.CommentGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentGroupControl.AppearanceCaption.Options.UseFont = True
        Me.CommentGroupControl.Controls.Add(Me.CommentMemoEdit)
        Me.CommentGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommentGroupControl.Location = New System.Drawing.Point(0, 199)
        Me.CommentGroupControl.Name = "CommentGroupControl"
        Me.CommentGroupControl.Size = New System.Drawing.Size(747, 218)
        Me.CommentGroupControl.TabIndex = 4
        Me.CommentGroupControl.Text = "Comentarios"
        '
        'CommentMemoEdit
        '
        Me.CommentMemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommentMemoEdit.Location = New System.Drawing.Point(2, 27)
        Me.CommentMemoEdit.MenuManager = Me.RibbonControl
        Me.CommentMemoEdit.Name = "CommentMemoEdit"
        Me.CommentMemoEdit.Size = New System.Drawing.Size(743, 189)
        ToolTipTitleItem23.Text = "Comentarios"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "En este campo usted puede especificar comentarios referentes a la actividad que s" & _
    "e esta calendarizando."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "Northwind Software"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.CommentMemoEdit.SuperTip = SuperToolTip12
        Me.CommentMemoEdit.TabIndex = 0
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save_copy.gif")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ScheduleRibbonPageGroup, Me.GeneralRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'ScheduleRibbonPageGroup
        '
        Me.ScheduleRibbonPageGroup.ItemLinks.Add(Me.ScheduleBarEditItem)
        Me.ScheduleRibbonPageGroup.Name = "ScheduleRibbonPageGroup"
        Me.ScheduleRibbonPageGroup.Text = "Agenda"
        '
        'ScheduleBarEditItem
        '
        Me.ScheduleBarEditItem.Caption = "Agenda"
        Me.ScheduleBarEditItem.Edit = Me.ScheduleRepositoryItemComboBox
        Me.ScheduleBarEditItem.Enabled = False
        Me.ScheduleBarEditItem.Id = 8
        Me.ScheduleBarEditItem.Name = "ScheduleBarEditItem"
        ToolTipTitleItem25.Text = "Agenda"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Indica la configuracion de la agenda que desea utilizar para guardar la actividad" & _
    "."
        ToolTipTitleItem26.LeftIndent = 6
        ToolTipTitleItem26.Text = "Northwind Software"
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        SuperToolTip13.Items.Add(ToolTipItem13)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip13.Items.Add(ToolTipTitleItem26)
        Me.ScheduleBarEditItem.SuperTip = SuperToolTip13
        Me.ScheduleBarEditItem.Width = 130
        '
        'ScheduleRepositoryItemComboBox
        '
        Me.ScheduleRepositoryItemComboBox.AutoHeight = False
        Me.ScheduleRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ScheduleRepositoryItemComboBox.Name = "ScheduleRepositoryItemComboBox"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 6
        Me.SaveBarButtonItem.ImageIndex = 3
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem27.Text = "Guardar la cita."
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Calendarizar la cita actual."
        ToolTipTitleItem28.LeftIndent = 6
        ToolTipTitleItem28.Text = "Northwind Software"
        SuperToolTip14.Items.Add(ToolTipTitleItem27)
        SuperToolTip14.Items.Add(ToolTipItem14)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip14.Items.Add(ToolTipTitleItem28)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip14
        '
        'AppointmentHistoryNavBarControl
        '
        Me.AppointmentHistoryNavBarControl.ActiveGroup = Me.AppointmentHistoryNavBarGroup
        Me.AppointmentHistoryNavBarControl.Appearance.NavigationPaneHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentHistoryNavBarControl.Appearance.NavigationPaneHeader.Options.UseFont = True
        Me.AppointmentHistoryNavBarControl.ContentButtonHint = Nothing
        Me.AppointmentHistoryNavBarControl.Controls.Add(Me.AppointmentHistoryNavBarGroupControlContainer1)
        Me.AppointmentHistoryNavBarControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.AppointmentHistoryNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.AppointmentHistoryNavBarGroup})
        Me.AppointmentHistoryNavBarControl.Location = New System.Drawing.Point(747, 0)
        Me.AppointmentHistoryNavBarControl.Name = "AppointmentHistoryNavBarControl"
        Me.AppointmentHistoryNavBarControl.OptionsNavPane.ExpandedWidth = 215
        Me.AppointmentHistoryNavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed
        Me.AppointmentHistoryNavBarControl.Size = New System.Drawing.Size(35, 417)
        Me.AppointmentHistoryNavBarControl.TabIndex = 5
        Me.AppointmentHistoryNavBarControl.Text = "Historico de la actividad"
        Me.AppointmentHistoryNavBarControl.View = New DevExpress.XtraNavBar.ViewInfo.StandardSkinNavigationPaneViewInfoRegistrator("DevExpress Style")
        '
        'AppointmentHistoryNavBarGroup
        '
        Me.AppointmentHistoryNavBarGroup.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentHistoryNavBarGroup.Appearance.Options.UseFont = True
        Me.AppointmentHistoryNavBarGroup.AppearanceBackground.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentHistoryNavBarGroup.AppearanceBackground.Options.UseFont = True
        Me.AppointmentHistoryNavBarGroup.AppearanceHotTracked.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentHistoryNavBarGroup.AppearanceHotTracked.Options.UseFont = True
        Me.AppointmentHistoryNavBarGroup.AppearancePressed.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppointmentHistoryNavBarGroup.AppearancePressed.Options.UseFont = True
        Me.AppointmentHistoryNavBarGroup.Caption = "Historico de la actividad"
        Me.AppointmentHistoryNavBarGroup.ControlContainer = Me.AppointmentHistoryNavBarGroupControlContainer1
        Me.AppointmentHistoryNavBarGroup.Expanded = True
        Me.AppointmentHistoryNavBarGroup.GroupClientHeight = 80
        Me.AppointmentHistoryNavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.AppointmentHistoryNavBarGroup.Name = "AppointmentHistoryNavBarGroup"
        '
        'AppointmentHistoryNavBarGroupControlContainer1
        '
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.SupervisorTextEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.CreationDateLabelControl)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.SupervisorLabelControl)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.CreationDateDateEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.AssignedToTextEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.InitialEndLabelControl)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.AssignedToLabelControl)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.EndDateDateEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.EstimatedDateDateEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.ReprogDateLabelControl)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.LabelControl1)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Controls.Add(Me.ReprogDateDateEdit)
        Me.AppointmentHistoryNavBarGroupControlContainer1.Name = "AppointmentHistoryNavBarGroupControlContainer1"
        Me.AppointmentHistoryNavBarGroupControlContainer1.Size = New System.Drawing.Size(213, 309)
        Me.AppointmentHistoryNavBarGroupControlContainer1.TabIndex = 0
        '
        'xSCC140011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xSCC140011"
        Me.Text = "CALENDARIZAR UNA CITA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralGroupControl.ResumeLayout(False)
        Me.GeneralGroupControl.PerformLayout()
        CType(Me.NotifyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HighPriorityCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartTimeTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SupervisorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstimatedDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EstimatedDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprogDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReprogDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AssignedToTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreationDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreationDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpAssignationGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HelpAssignationGroupControl.ResumeLayout(False)
        CType(Me.HelpLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HelpLayoutControl.ResumeLayout(False)
        CType(Me.Help1ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help3LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help2LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help3LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help1LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommentGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CommentGroupControl.ResumeLayout(False)
        CType(Me.CommentMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentHistoryNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AppointmentHistoryNavBarControl.ResumeLayout(False)
        Me.AppointmentHistoryNavBarGroupControlContainer1.ResumeLayout(False)
        Me.AppointmentHistoryNavBarGroupControlContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExecutiveLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GeneralGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ExecutiveComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ActivityTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ActivityTypeLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StatusComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents StatusLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartHourLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents StartDateLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StartTimeTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents HighPriorityCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DelayedActivityLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreationDateLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CreationDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EndDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents InitialEndLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EstimatedDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ReprogDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ReprogDateLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SupervisorTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SupervisorLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AssignedToTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AssignedToLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CommentGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents HelpAssignationGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CommentMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Help2LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AppointmentHistoryNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents AppointmentHistoryNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents AppointmentHistoryNavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents ScheduleRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ScheduleBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ScheduleRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Help3LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents NotifyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents HelpLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Help2LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Help3LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Help1ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Help1LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
End Namespace
