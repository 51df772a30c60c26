Namespace Schedule.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSCC150011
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
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC150011))
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.GeneralCallInfoGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.ExecutiveComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.DateLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Help2LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Help1LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.ExecutiveLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.CallCommentsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.CommentsMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ScheduleBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ScheduleRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralCallInfoGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralCallInfoGroupControl.SuspendLayout()
        CType(Me.ExecutiveComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CallCommentsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CallCommentsGroupControl.SuspendLayout()
        CType(Me.CommentsMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.ScheduleBarEditItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.QuickToolbarItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ScheduleRepositoryItemComboBox})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CallCommentsGroupControl)
        Me.ClientPanel.Controls.Add(Me.GeneralCallInfoGroupControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Save24.gif")
        '
        'GeneralCallInfoGroupControl
        '
        Me.GeneralCallInfoGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralCallInfoGroupControl.AppearanceCaption.Options.UseFont = True
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.ExecutiveComboBoxEdit)
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.DateDateEdit)
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.DateLabelControl)
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.Help2LabelControl)
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.Help1LabelControl)
        Me.GeneralCallInfoGroupControl.Controls.Add(Me.ExecutiveLabelControl)
        Me.GeneralCallInfoGroupControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.GeneralCallInfoGroupControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralCallInfoGroupControl.Name = "GeneralCallInfoGroupControl"
        Me.GeneralCallInfoGroupControl.Size = New System.Drawing.Size(782, 104)
        Me.GeneralCallInfoGroupControl.TabIndex = 1
        Me.GeneralCallInfoGroupControl.Text = "Datos generales de la llamada"
        '
        'ExecutiveComboBoxEdit
        '
        Me.ExecutiveComboBoxEdit.Location = New System.Drawing.Point(87, 37)
        Me.ExecutiveComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ExecutiveComboBoxEdit.Name = "ExecutiveComboBoxEdit"
        Me.ExecutiveComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ExecutiveComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ExecutiveComboBoxEdit.Size = New System.Drawing.Size(237, 20)
        ToolTipTitleItem7.Text = "Ejecutivo"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indica el ejecutivo a quien se le asigna esta actividad."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem7)
        SuperToolTip8.Items.Add(ToolTipItem7)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        Me.ExecutiveComboBoxEdit.SuperTip = SuperToolTip8
        Me.ExecutiveComboBoxEdit.TabIndex = 6
        '
        'DateDateEdit
        '
        Me.DateDateEdit.EditValue = Nothing
        Me.DateDateEdit.Location = New System.Drawing.Point(87, 65)
        Me.DateDateEdit.MenuManager = Me.RibbonControl
        Me.DateDateEdit.Name = "DateDateEdit"
        Me.DateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, False, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.DateDateEdit.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DateDateEdit.Properties.ReadOnly = True
        Me.DateDateEdit.Size = New System.Drawing.Size(237, 20)
        ToolTipTitleItem1.Text = "Fecha de la llamada."
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Fecha con la cual se guardará la llamada."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem1)
        SuperToolTip9.Items.Add(ToolTipItem1)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip9.Items.Add(ToolTipTitleItem2)
        Me.DateDateEdit.SuperTip = SuperToolTip9
        Me.DateDateEdit.TabIndex = 5
        '
        'DateLabelControl
        '
        Me.DateLabelControl.Location = New System.Drawing.Point(48, 70)
        Me.DateLabelControl.Name = "DateLabelControl"
        Me.DateLabelControl.Size = New System.Drawing.Size(33, 13)
        Me.DateLabelControl.TabIndex = 4
        Me.DateLabelControl.Text = "Fecha:"
        '
        'Help2LabelControl
        '
        Me.Help2LabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Help2LabelControl.Appearance.Options.UseFont = True
        Me.Help2LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Help2LabelControl.Location = New System.Drawing.Point(346, 67)
        Me.Help2LabelControl.Name = "Help2LabelControl"
        Me.Help2LabelControl.Size = New System.Drawing.Size(424, 16)
        Me.Help2LabelControl.TabIndex = 3
        Me.Help2LabelControl.Text = "HelpName2:"
        Me.Help2LabelControl.Visible = False
        '
        'Help1LabelControl
        '
        Me.Help1LabelControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Help1LabelControl.Appearance.Options.UseFont = True
        Me.Help1LabelControl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.Help1LabelControl.Location = New System.Drawing.Point(346, 38)
        Me.Help1LabelControl.Name = "Help1LabelControl"
        Me.Help1LabelControl.Size = New System.Drawing.Size(424, 17)
        Me.Help1LabelControl.TabIndex = 2
        Me.Help1LabelControl.Text = "HelpName1:"
        Me.Help1LabelControl.Visible = False
        '
        'ExecutiveLabelControl
        '
        Me.ExecutiveLabelControl.Location = New System.Drawing.Point(33, 42)
        Me.ExecutiveLabelControl.Name = "ExecutiveLabelControl"
        Me.ExecutiveLabelControl.Size = New System.Drawing.Size(48, 13)
        Me.ExecutiveLabelControl.TabIndex = 0
        Me.ExecutiveLabelControl.Text = "Ejecutivo:"
        '
        'CallCommentsGroupControl
        '
        Me.CallCommentsGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CallCommentsGroupControl.AppearanceCaption.Options.UseFont = True
        Me.CallCommentsGroupControl.Controls.Add(Me.CommentsMemoEdit)
        Me.CallCommentsGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CallCommentsGroupControl.Location = New System.Drawing.Point(0, 104)
        Me.CallCommentsGroupControl.Name = "CallCommentsGroupControl"
        Me.CallCommentsGroupControl.Size = New System.Drawing.Size(782, 314)
        Me.CallCommentsGroupControl.TabIndex = 0
        Me.CallCommentsGroupControl.Text = "Comentarios de la llamada"
        '
        'CommentsMemoEdit
        '
        Me.CommentsMemoEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommentsMemoEdit.Location = New System.Drawing.Point(2, 25)
        Me.CommentsMemoEdit.MenuManager = Me.RibbonControl
        Me.CommentsMemoEdit.Name = "CommentsMemoEdit"
        Me.CommentsMemoEdit.Properties.MaxLength = 1000
        Me.CommentsMemoEdit.Size = New System.Drawing.Size(778, 287)
        ToolTipTitleItem9.Text = "Comentarios de la llamada."
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Escriba aqui todos los comentarios referentes a la llamada realizada."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem9)
        SuperToolTip2.Items.Add(ToolTipItem8)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip2.Items.Add(ToolTipTitleItem10)
        Me.CommentsMemoEdit.SuperTip = SuperToolTip2
        Me.CommentsMemoEdit.TabIndex = 1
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
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "General"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.ScheduleBarEditItem)
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'ScheduleBarEditItem
        '
        Me.ScheduleBarEditItem.Caption = "Agenda"
        Me.ScheduleBarEditItem.Edit = Me.ScheduleRepositoryItemComboBox
        Me.ScheduleBarEditItem.EditWidth = 130
        Me.ScheduleBarEditItem.Enabled = False
        Me.ScheduleBarEditItem.Id = 7
        Me.ScheduleBarEditItem.Name = "ScheduleBarEditItem"
        ToolTipTitleItem3.Text = "Agenda"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Selecciona la agenda que deseas utilizar para guardar la llamada."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        SuperToolTip1.Items.Add(ToolTipItem2)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        Me.ScheduleBarEditItem.SuperTip = SuperToolTip1
        '
        'ScheduleRepositoryItemComboBox
        '
        Me.ScheduleRepositoryItemComboBox.AutoHeight = False
        Me.ScheduleRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ScheduleRepositoryItemComboBox.Name = "ScheduleRepositoryItemComboBox"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 6
        Me.SaveBarButtonItem.ImageOptions.ImageIndex = 3
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem5.Text = "Guardar la llamada"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Guardar los datos de la llamada en la agenda de actividades."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip3
        '
        'xSCC150011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xSCC150011"
        Me.Text = "REGISTRAR UNA LLAMADA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralCallInfoGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralCallInfoGroupControl.ResumeLayout(False)
        Me.GeneralCallInfoGroupControl.PerformLayout()
        CType(Me.ExecutiveComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CallCommentsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CallCommentsGroupControl.ResumeLayout(False)
        CType(Me.CommentsMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GeneralCallInfoGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CallCommentsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CommentsMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ExecutiveLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Help1LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DateLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Help2LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ScheduleBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ScheduleRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents ExecutiveComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
End Namespace
