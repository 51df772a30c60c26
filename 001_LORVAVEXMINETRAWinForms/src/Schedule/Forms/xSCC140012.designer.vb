Namespace Schedule.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSCC140012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC140012))
        Me.AllDayCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Help1ButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.NotifyCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.HighPriorityCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.CommentMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Help3LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Help2LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.UserComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SubjectTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DurationEdit1 = New DevExpress.XtraScheduler.UI.DurationEdit()
        Me.ReminderCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.EndTimeEdit = New DevExpress.XtraEditors.TimeEdit()
        Me.AppointmentLabelEdit1 = New DevExpress.XtraScheduler.UI.AppointmentLabelEdit()
        Me.StartTimeEdit = New DevExpress.XtraEditors.TimeEdit()
        Me.AppointmentResourceEdit1 = New DevExpress.XtraScheduler.UI.AppointmentResourceEdit()
        Me.EndDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.AppointmentStatusEdit1 = New DevExpress.XtraScheduler.UI.AppointmentStatusEdit()
        Me.LocationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.StartDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HelpLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Help2LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help3LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Help1LayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DelayedActivitySimpleLabelItem = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllDayCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Help1ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NotifyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HighPriorityCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommentMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help3LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubjectTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DurationEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReminderCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentLabelEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentResourceEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentStatusEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StartDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help2LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help3LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Help1LayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelayedActivitySimpleLabelItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(790, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(790, 438)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
        '
        'AllDayCheckEdit
        '
        Me.AllDayCheckEdit.Location = New System.Drawing.Point(317, 110)
        Me.AllDayCheckEdit.MenuManager = Me.RibbonControl
        Me.AllDayCheckEdit.Name = "AllDayCheckEdit"
        Me.AllDayCheckEdit.Properties.Caption = "Todo el día"
        Me.AllDayCheckEdit.Size = New System.Drawing.Size(91, 19)
        Me.AllDayCheckEdit.StyleController = Me.LayoutControl1
        Me.AllDayCheckEdit.TabIndex = 7
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Help1ButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.NotifyCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.HighPriorityCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.CommentMemoEdit)
        Me.LayoutControl1.Controls.Add(Me.Help3LookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.Help2LookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.UserComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.SubjectTextEdit)
        Me.LayoutControl1.Controls.Add(Me.DurationEdit1)
        Me.LayoutControl1.Controls.Add(Me.ReminderCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllDayCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.EndTimeEdit)
        Me.LayoutControl1.Controls.Add(Me.AppointmentLabelEdit1)
        Me.LayoutControl1.Controls.Add(Me.StartTimeEdit)
        Me.LayoutControl1.Controls.Add(Me.AppointmentResourceEdit1)
        Me.LayoutControl1.Controls.Add(Me.EndDateEdit)
        Me.LayoutControl1.Controls.Add(Me.AppointmentStatusEdit1)
        Me.LayoutControl1.Controls.Add(Me.LocationTextEdit)
        Me.LayoutControl1.Controls.Add(Me.StartDateEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(790, 438)
        Me.LayoutControl1.TabIndex = 27
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Help1ButtonEdit
        '
        Me.Help1ButtonEdit.Location = New System.Drawing.Point(24, 240)
        Me.Help1ButtonEdit.MenuManager = Me.RibbonControl
        Me.Help1ButtonEdit.Name = "Help1ButtonEdit"
        Me.Help1ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Help1ButtonEdit.Size = New System.Drawing.Size(244, 20)
        Me.Help1ButtonEdit.StyleController = Me.LayoutControl1
        Me.Help1ButtonEdit.TabIndex = 39
        '
        'NotifyCheckEdit
        '
        Me.NotifyCheckEdit.EditValue = True
        Me.NotifyCheckEdit.Location = New System.Drawing.Point(317, 156)
        Me.NotifyCheckEdit.MenuManager = Me.RibbonControl
        Me.NotifyCheckEdit.Name = "NotifyCheckEdit"
        Me.NotifyCheckEdit.Properties.Caption = "Notificar"
        Me.NotifyCheckEdit.Size = New System.Drawing.Size(91, 19)
        Me.NotifyCheckEdit.StyleController = Me.LayoutControl1
        Me.NotifyCheckEdit.TabIndex = 38
        '
        'HighPriorityCheckEdit
        '
        Me.HighPriorityCheckEdit.Location = New System.Drawing.Point(317, 133)
        Me.HighPriorityCheckEdit.MenuManager = Me.RibbonControl
        Me.HighPriorityCheckEdit.Name = "HighPriorityCheckEdit"
        Me.HighPriorityCheckEdit.Properties.Caption = "Alta prioridad"
        Me.HighPriorityCheckEdit.Size = New System.Drawing.Size(91, 19)
        Me.HighPriorityCheckEdit.StyleController = Me.LayoutControl1
        Me.HighPriorityCheckEdit.TabIndex = 37
        '
        'CommentMemoEdit
        '
        Me.CommentMemoEdit.Location = New System.Drawing.Point(24, 306)
        Me.CommentMemoEdit.MenuManager = Me.RibbonControl
        Me.CommentMemoEdit.Name = "CommentMemoEdit"
        Me.CommentMemoEdit.Size = New System.Drawing.Size(742, 108)
        Me.CommentMemoEdit.StyleController = Me.LayoutControl1
        Me.CommentMemoEdit.TabIndex = 14
        '
        'Help3LookUpEdit
        '
        Me.Help3LookUpEdit.Location = New System.Drawing.Point(520, 240)
        Me.Help3LookUpEdit.MenuManager = Me.RibbonControl
        Me.Help3LookUpEdit.Name = "Help3LookUpEdit"
        Me.Help3LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help3LookUpEdit.Size = New System.Drawing.Size(246, 20)
        Me.Help3LookUpEdit.StyleController = Me.LayoutControl1
        Me.Help3LookUpEdit.TabIndex = 36
        '
        'Help2LookUpEdit
        '
        Me.Help2LookUpEdit.Location = New System.Drawing.Point(272, 240)
        Me.Help2LookUpEdit.MenuManager = Me.RibbonControl
        Me.Help2LookUpEdit.Name = "Help2LookUpEdit"
        Me.Help2LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Help2LookUpEdit.Size = New System.Drawing.Size(244, 20)
        Me.Help2LookUpEdit.StyleController = Me.LayoutControl1
        Me.Help2LookUpEdit.TabIndex = 35
        '
        'UserComboBoxEdit
        '
        Me.UserComboBoxEdit.Location = New System.Drawing.Point(545, 86)
        Me.UserComboBoxEdit.MenuManager = Me.RibbonControl
        Me.UserComboBoxEdit.Name = "UserComboBoxEdit"
        Me.UserComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.UserComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.UserComboBoxEdit.Size = New System.Drawing.Size(221, 20)
        Me.UserComboBoxEdit.StyleController = Me.LayoutControl1
        Me.UserComboBoxEdit.TabIndex = 26
        '
        'SubjectTextEdit
        '
        Me.SubjectTextEdit.Location = New System.Drawing.Point(79, 62)
        Me.SubjectTextEdit.MenuManager = Me.RibbonControl
        Me.SubjectTextEdit.Name = "SubjectTextEdit"
        Me.SubjectTextEdit.Size = New System.Drawing.Size(329, 20)
        Me.SubjectTextEdit.StyleController = Me.LayoutControl1
        Me.SubjectTextEdit.TabIndex = 12
        '
        'DurationEdit1
        '
        Me.DurationEdit1.Location = New System.Drawing.Point(193, 158)
        Me.DurationEdit1.MenuManager = Me.RibbonControl
        Me.DurationEdit1.Name = "DurationEdit1"
        Me.DurationEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DurationEdit1.Properties.DisabledStateText = Nothing
        Me.DurationEdit1.Properties.ShowEmptyItem = False
        Me.DurationEdit1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.DurationEdit1.Size = New System.Drawing.Size(92, 20)
        Me.DurationEdit1.StyleController = Me.LayoutControl1
        Me.DurationEdit1.TabIndex = 22
        '
        'ReminderCheckEdit
        '
        Me.ReminderCheckEdit.Location = New System.Drawing.Point(78, 158)
        Me.ReminderCheckEdit.MenuManager = Me.RibbonControl
        Me.ReminderCheckEdit.Name = "ReminderCheckEdit"
        Me.ReminderCheckEdit.Properties.Caption = "Recordatorio:"
        Me.ReminderCheckEdit.Size = New System.Drawing.Size(111, 19)
        Me.ReminderCheckEdit.StyleController = Me.LayoutControl1
        Me.ReminderCheckEdit.TabIndex = 8
        '
        'EndTimeEdit
        '
        Me.EndTimeEdit.EditValue = New Date(2018, 1, 22, 0, 0, 0, 0)
        Me.EndTimeEdit.Location = New System.Drawing.Point(193, 134)
        Me.EndTimeEdit.MenuManager = Me.RibbonControl
        Me.EndTimeEdit.Name = "EndTimeEdit"
        Me.EndTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EndTimeEdit.Size = New System.Drawing.Size(92, 20)
        Me.EndTimeEdit.StyleController = Me.LayoutControl1
        Me.EndTimeEdit.TabIndex = 25
        '
        'AppointmentLabelEdit1
        '
        Me.AppointmentLabelEdit1.Location = New System.Drawing.Point(545, 110)
        Me.AppointmentLabelEdit1.MenuManager = Me.RibbonControl
        Me.AppointmentLabelEdit1.Name = "AppointmentLabelEdit1"
        Me.AppointmentLabelEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AppointmentLabelEdit1.Size = New System.Drawing.Size(221, 20)
        Me.AppointmentLabelEdit1.StyleController = Me.LayoutControl1
        Me.AppointmentLabelEdit1.TabIndex = 19
        '
        'StartTimeEdit
        '
        Me.StartTimeEdit.EditValue = New Date(2018, 1, 22, 0, 0, 0, 0)
        Me.StartTimeEdit.Location = New System.Drawing.Point(193, 110)
        Me.StartTimeEdit.MenuManager = Me.RibbonControl
        Me.StartTimeEdit.Name = "StartTimeEdit"
        Me.StartTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.StartTimeEdit.Size = New System.Drawing.Size(92, 20)
        Me.StartTimeEdit.StyleController = Me.LayoutControl1
        Me.StartTimeEdit.TabIndex = 24
        '
        'AppointmentResourceEdit1
        '
        Me.AppointmentResourceEdit1.Enabled = False
        Me.AppointmentResourceEdit1.Location = New System.Drawing.Point(545, 62)
        Me.AppointmentResourceEdit1.MenuManager = Me.RibbonControl
        Me.AppointmentResourceEdit1.Name = "AppointmentResourceEdit1"
        Me.AppointmentResourceEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AppointmentResourceEdit1.Size = New System.Drawing.Size(221, 20)
        Me.AppointmentResourceEdit1.StyleController = Me.LayoutControl1
        Me.AppointmentResourceEdit1.TabIndex = 20
        '
        'EndDateEdit
        '
        Me.EndDateEdit.EditValue = Nothing
        Me.EndDateEdit.Location = New System.Drawing.Point(79, 134)
        Me.EndDateEdit.MenuManager = Me.RibbonControl
        Me.EndDateEdit.Name = "EndDateEdit"
        Me.EndDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EndDateEdit.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.EndDateEdit.Size = New System.Drawing.Size(110, 20)
        Me.EndDateEdit.StyleController = Me.LayoutControl1
        Me.EndDateEdit.TabIndex = 16
        '
        'AppointmentStatusEdit1
        '
        Me.AppointmentStatusEdit1.Location = New System.Drawing.Point(545, 134)
        Me.AppointmentStatusEdit1.MenuManager = Me.RibbonControl
        Me.AppointmentStatusEdit1.Name = "AppointmentStatusEdit1"
        Me.AppointmentStatusEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AppointmentStatusEdit1.Size = New System.Drawing.Size(221, 20)
        Me.AppointmentStatusEdit1.StyleController = Me.LayoutControl1
        Me.AppointmentStatusEdit1.TabIndex = 21
        '
        'LocationTextEdit
        '
        Me.LocationTextEdit.Location = New System.Drawing.Point(79, 86)
        Me.LocationTextEdit.MenuManager = Me.RibbonControl
        Me.LocationTextEdit.Name = "LocationTextEdit"
        Me.LocationTextEdit.Size = New System.Drawing.Size(329, 20)
        Me.LocationTextEdit.StyleController = Me.LayoutControl1
        Me.LocationTextEdit.TabIndex = 13
        '
        'StartDateEdit
        '
        Me.StartDateEdit.EditValue = Nothing
        Me.StartDateEdit.Location = New System.Drawing.Point(79, 110)
        Me.StartDateEdit.MenuManager = Me.RibbonControl
        Me.StartDateEdit.Name = "StartDateEdit"
        Me.StartDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StartDateEdit.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.StartDateEdit.Size = New System.Drawing.Size(110, 20)
        Me.StartDateEdit.StyleController = Me.LayoutControl1
        Me.StartDateEdit.TabIndex = 15
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.HelpLayoutControlGroup, Me.LayoutControlGroup4, Me.DelayedActivitySimpleLabelItem})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(790, 438)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem12, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.LayoutControlItem3, Me.LayoutControlItem11, Me.LayoutControlItem18, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.EmptySpaceItem3, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(770, 162)
        Me.LayoutControlGroup2.Text = "Datos generales"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem4.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem4.Control = Me.AppointmentResourceEdit1
        Me.LayoutControlItem4.Location = New System.Drawing.Point(388, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(358, 24)
        Me.LayoutControlItem4.Text = "Agenda:"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(130, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem1.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem1.Control = Me.SubjectTextEdit
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(388, 24)
        Me.LayoutControlItem1.Text = "Asunto:"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem6.Control = Me.LocationTextEdit
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(388, 24)
        Me.LayoutControlItem6.Text = "Ubicación:"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(50, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem7.Control = Me.StartDateEdit
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(169, 24)
        Me.LayoutControlItem7.Text = "Inicio:"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(50, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem9.Control = Me.EndDateEdit
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(169, 24)
        Me.LayoutControlItem9.Text = "Fin:"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(50, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ReminderCheckEdit
        Me.LayoutControlItem12.Location = New System.Drawing.Point(54, 96)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(115, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.StartTimeEdit
        Me.LayoutControlItem8.Location = New System.Drawing.Point(169, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 24)
        Me.LayoutControlItem8.Text = "Hora inicio"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.EndTimeEdit
        Me.LayoutControlItem10.Location = New System.Drawing.Point(169, 72)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(96, 24)
        Me.LayoutControlItem10.Text = "Hora fin"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem3.Control = Me.UserComboBoxEdit
        Me.LayoutControlItem3.Location = New System.Drawing.Point(388, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(358, 24)
        Me.LayoutControlItem3.Text = "Ejecutivo:"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(130, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.AllDayCheckEdit
        Me.LayoutControlItem11.Location = New System.Drawing.Point(293, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(95, 23)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.HighPriorityCheckEdit
        Me.LayoutControlItem18.Location = New System.Drawing.Point(293, 71)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(95, 23)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.DurationEdit1
        Me.LayoutControlItem13.Location = New System.Drawing.Point(169, 96)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(96, 24)
        Me.LayoutControlItem13.Text = "Recordatorio"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.NotifyCheckEdit
        Me.LayoutControlItem14.Location = New System.Drawing.Point(293, 94)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 96)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(54, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(265, 48)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(28, 72)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem2.Control = Me.AppointmentLabelEdit1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(388, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(358, 24)
        Me.LayoutControlItem2.Text = "Actividad:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(130, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem5.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem5.Control = Me.AppointmentStatusEdit1
        Me.LayoutControlItem5.Location = New System.Drawing.Point(388, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(358, 48)
        Me.LayoutControlItem5.Text = "Estatus:"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(130, 13)
        '
        'HelpLayoutControlGroup
        '
        Me.HelpLayoutControlGroup.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.HelpLayoutControlGroup.AppearanceGroup.Options.UseFont = True
        Me.HelpLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.Help2LayoutControlItem, Me.Help3LayoutControlItem, Me.Help1LayoutControlItem})
        Me.HelpLayoutControlGroup.Location = New System.Drawing.Point(0, 182)
        Me.HelpLayoutControlGroup.Name = "HelpLayoutControlGroup"
        Me.HelpLayoutControlGroup.Size = New System.Drawing.Size(770, 82)
        Me.HelpLayoutControlGroup.Text = "Asignar a"
        Me.HelpLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Help2LayoutControlItem
        '
        Me.Help2LayoutControlItem.Control = Me.Help2LookUpEdit
        Me.Help2LayoutControlItem.Location = New System.Drawing.Point(248, 0)
        Me.Help2LayoutControlItem.Name = "Help2LayoutControlItem"
        Me.Help2LayoutControlItem.Size = New System.Drawing.Size(248, 40)
        Me.Help2LayoutControlItem.Text = "Help2"
        Me.Help2LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Help2LayoutControlItem.TextSize = New System.Drawing.Size(130, 13)
        Me.Help2LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Help3LayoutControlItem
        '
        Me.Help3LayoutControlItem.Control = Me.Help3LookUpEdit
        Me.Help3LayoutControlItem.Location = New System.Drawing.Point(496, 0)
        Me.Help3LayoutControlItem.Name = "Help3LayoutControlItem"
        Me.Help3LayoutControlItem.Size = New System.Drawing.Size(250, 40)
        Me.Help3LayoutControlItem.Text = "Help3"
        Me.Help3LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Help3LayoutControlItem.TextSize = New System.Drawing.Size(130, 13)
        Me.Help3LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Help1LayoutControlItem
        '
        Me.Help1LayoutControlItem.Control = Me.Help1ButtonEdit
        Me.Help1LayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.Help1LayoutControlItem.Name = "Help1LayoutControlItem"
        Me.Help1LayoutControlItem.Size = New System.Drawing.Size(248, 40)
        Me.Help1LayoutControlItem.Text = "Help1"
        Me.Help1LayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.Help1LayoutControlItem.TextSize = New System.Drawing.Size(130, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(770, 154)
        Me.LayoutControlGroup4.Text = "Comentario"
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.CommentMemoEdit
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(746, 112)
        Me.LayoutControlItem17.Text = "Comentario"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'DelayedActivitySimpleLabelItem
        '
        Me.DelayedActivitySimpleLabelItem.AllowHotTrack = False
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.Options.UseFont = True
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.DelayedActivitySimpleLabelItem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DelayedActivitySimpleLabelItem.Location = New System.Drawing.Point(0, 0)
        Me.DelayedActivitySimpleLabelItem.Name = "DelayedActivitySimpleLabelItem"
        Me.DelayedActivitySimpleLabelItem.Size = New System.Drawing.Size(770, 20)
        Me.DelayedActivitySimpleLabelItem.Text = "Actividad retrasada"
        Me.DelayedActivitySimpleLabelItem.TextSize = New System.Drawing.Size(130, 16)
        Me.DelayedActivitySimpleLabelItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 9
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        Me.SaveBarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Ribbon_Save_32x32.png")
        '
        'xSCC140012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 599)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "xSCC140012"
        Me.Text = "Actividad"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllDayCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Help1ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotifyCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HighPriorityCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommentMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help3LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubjectTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DurationEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReminderCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentLabelEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentResourceEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentStatusEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocationTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StartDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help2LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help3LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Help1LayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelayedActivitySimpleLabelItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReminderCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllDayCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DurationEdit1 As DevExpress.XtraScheduler.UI.DurationEdit
    Friend WithEvents AppointmentStatusEdit1 As DevExpress.XtraScheduler.UI.AppointmentStatusEdit
    Friend WithEvents AppointmentResourceEdit1 As DevExpress.XtraScheduler.UI.AppointmentResourceEdit
    Friend WithEvents AppointmentLabelEdit1 As DevExpress.XtraScheduler.UI.AppointmentLabelEdit
    Friend WithEvents EndDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents StartDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents CommentMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LocationTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SubjectTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EndTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents StartTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents Help3LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Help2LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents UserComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HelpLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Help2LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Help3LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents HighPriorityCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NotifyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Help1ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Help1LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DelayedActivitySimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
End Class
End Namespace
