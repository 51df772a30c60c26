Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC230011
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC230011))
        Me.repositoryItemImageComboBox5 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.inboxRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NewMessageBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NoreadBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ReSendBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RefrechBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteAllBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AvisoRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.avisonuevoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MailFuturoPoolingBarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.gridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.navbarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.navbarImageListLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.navBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.mailGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.inboxIte = New DevExpress.XtraNavBar.NavBarItem()
        Me.outboxItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.OrganizerGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NewFlagItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.calendarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ReenviarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar2 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.RibbonPageCategory1 = New DevExpress.XtraBars.Ribbon.RibbonPageCategory()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repositoryItemImageComboBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.navBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = Nothing
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NewMessageBarButtonItem, Me.DeleteBarButtonItem, Me.DeleteAllBarButtonItem, Me.RefrechBarButtonItem, Me.NoreadBarButtonItem, Me.FindBarButtonItem, Me.ReSendBarButtonItem, Me.BarEditItem1, Me.avisonuevoBarButtonItem, Me.MailFuturoPoolingBarButtonItem2})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 20
        Me.RibbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.RibbonPageCategory1})
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar2})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013
        Me.RibbonControl.Size = New System.Drawing.Size(820, 144)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(820, 427)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1372120050_DeleteRed.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(5, "1372120123_23-Full Trash.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(6, "1372128105_find.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(7, "1406259142_Bin_Full.png")
        '
        'repositoryItemImageComboBox5
        '
        Me.repositoryItemImageComboBox5.AutoHeight = False
        Me.repositoryItemImageComboBox5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repositoryItemImageComboBox5.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.repositoryItemImageComboBox5.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Empty", 0, -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Flag", 1, 5)})
        Me.repositoryItemImageComboBox5.Name = "repositoryItemImageComboBox5"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.inboxRibbonPageGroup, Me.AvisoRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Inicio"
        '
        'inboxRibbonPageGroup
        '
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.NewMessageBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.NoreadBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.ReSendBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.RefrechBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.DeleteAllBarButtonItem)
        Me.inboxRibbonPageGroup.ItemLinks.Add(Me.FindBarButtonItem)
        Me.inboxRibbonPageGroup.Name = "inboxRibbonPageGroup"
        Me.inboxRibbonPageGroup.Text = "Bandeja de entrada"
        '
        'NewMessageBarButtonItem
        '
        Me.NewMessageBarButtonItem.Caption = "Nuevo Mensaje/EMail"
        Me.NewMessageBarButtonItem.Id = 8
        Me.NewMessageBarButtonItem.LargeImageIndex = 10
        Me.NewMessageBarButtonItem.Name = "NewMessageBarButtonItem"
        '
        'NoreadBarButtonItem
        '
        Me.NoreadBarButtonItem.Caption = "Marcar como no leido"
        Me.NoreadBarButtonItem.Id = 13
        Me.NoreadBarButtonItem.LargeImageIndex = 9
        Me.NoreadBarButtonItem.Name = "NoreadBarButtonItem"
        '
        'ReSendBarButtonItem
        '
        Me.ReSendBarButtonItem.Caption = "Reenviar"
        Me.ReSendBarButtonItem.Id = 16
        Me.ReSendBarButtonItem.LargeImageIndex = 5
        Me.ReSendBarButtonItem.Name = "ReSendBarButtonItem"
        '
        'RefrechBarButtonItem
        '
        Me.RefrechBarButtonItem.Caption = "Enviar y recibir"
        Me.RefrechBarButtonItem.Id = 12
        Me.RefrechBarButtonItem.LargeImageIndex = 11
        Me.RefrechBarButtonItem.Name = "RefrechBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 9
        Me.DeleteBarButtonItem.ImageIndex = 4
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'DeleteAllBarButtonItem
        '
        Me.DeleteAllBarButtonItem.Caption = "Eliminar todos"
        Me.DeleteAllBarButtonItem.Id = 10
        Me.DeleteAllBarButtonItem.ImageIndex = 7
        Me.DeleteAllBarButtonItem.Name = "DeleteAllBarButtonItem"
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Buscar"
        Me.FindBarButtonItem.Id = 14
        Me.FindBarButtonItem.ImageIndex = 6
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'AvisoRibbonPageGroup
        '
        Me.AvisoRibbonPageGroup.ItemLinks.Add(Me.avisonuevoBarButtonItem)
        Me.AvisoRibbonPageGroup.ItemLinks.Add(Me.MailFuturoPoolingBarButtonItem2)
        Me.AvisoRibbonPageGroup.Name = "AvisoRibbonPageGroup"
        Me.AvisoRibbonPageGroup.Text = "General"
        '
        'avisonuevoBarButtonItem
        '
        Me.avisonuevoBarButtonItem.Caption = "Nuevo Aviso/EMail a Futuro"
        Me.avisonuevoBarButtonItem.Id = 18
        Me.avisonuevoBarButtonItem.LargeImageIndex = 7
        Me.avisonuevoBarButtonItem.Name = "avisonuevoBarButtonItem"
        '
        'MailFuturoPoolingBarButtonItem2
        '
        Me.MailFuturoPoolingBarButtonItem2.Caption = "Interfase Envio EMails a Futuro"
        Me.MailFuturoPoolingBarButtonItem2.Id = 19
        Me.MailFuturoPoolingBarButtonItem2.LargeImageIndex = 6
        Me.MailFuturoPoolingBarButtonItem2.Name = "MailFuturoPoolingBarButtonItem2"
        '
        'gridColumn9
        '
        Me.gridColumn9.Caption = "Flag"
        Me.gridColumn9.ColumnEdit = Me.repositoryItemImageComboBox5
        Me.gridColumn9.FieldName = "Flag"
        Me.gridColumn9.ImageIndex = 3
        Me.gridColumn9.Name = "gridColumn9"
        Me.gridColumn9.OptionsColumn.AllowEdit = False
        Me.gridColumn9.OptionsColumn.AllowSize = False
        Me.gridColumn9.OptionsColumn.FixedWidth = True
        Me.gridColumn9.OptionsColumn.ReadOnly = True
        Me.gridColumn9.OptionsColumn.ShowCaption = False
        Me.gridColumn9.ToolTip = "Flag"
        Me.gridColumn9.Visible = True
        Me.gridColumn9.VisibleIndex = 5
        Me.gridColumn9.Width = 44
        '
        'navbarImageList
        '
        Me.navbarImageList.ImageStream = CType(resources.GetObject("navbarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.navbarImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.navbarImageList.Images.SetKeyName(0, "Inbox_16x16.png")
        Me.navbarImageList.Images.SetKeyName(1, "Outbox_16x16.png")
        Me.navbarImageList.Images.SetKeyName(2, "Drafts_16x16.png")
        Me.navbarImageList.Images.SetKeyName(3, "Trash_16x16.png")
        Me.navbarImageList.Images.SetKeyName(4, "Calendar_16x16.png")
        Me.navbarImageList.Images.SetKeyName(5, "Tasks_16x16.png")
        Me.navbarImageList.Images.SetKeyName(6, "Actions-flag-red-icon.png")
        Me.navbarImageList.Images.SetKeyName(7, "anadir-el-calendario-icono-7461-32.png")
        Me.navbarImageList.Images.SetKeyName(8, "calendario-de-eliminacion-icono-7148-32.png")
        Me.navbarImageList.Images.SetKeyName(9, "ver-la-semana-de-calendario-icono-9829-32.png")
        Me.navbarImageList.Images.SetKeyName(10, "1358638620_calendar_edit.png")
        Me.navbarImageList.Images.SetKeyName(11, "1358638726_message-delete.png")
        Me.navbarImageList.Images.SetKeyName(12, "1358638850_Open-Folder-Delete.png")
        Me.navbarImageList.Images.SetKeyName(13, "1406259142_Bin_Full.png")
        '
        'navbarImageListLarge
        '
        Me.navbarImageListLarge.ImageStream = CType(resources.GetObject("navbarImageListLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.navbarImageListLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.navbarImageListLarge.Images.SetKeyName(0, "Mail_16x16.png")
        Me.navbarImageListLarge.Images.SetKeyName(1, "Organizer_16x16.png")
        Me.navbarImageListLarge.Images.SetKeyName(2, "Actions-flag-red-icon.png")
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.navBarControl)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(820, 427)
        Me.SplitContainerControl1.SplitterPosition = 141
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'navBarControl
        '
        Me.navBarControl.ActiveGroup = Me.mailGroup
        Me.navBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.navBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.mailGroup, Me.OrganizerGroup})
        Me.navBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.inboxIte, Me.outboxItem, Me.calendarItem, Me.NewFlagItem})
        Me.navBarControl.LargeImages = Me.navbarImageListLarge
        Me.navBarControl.Location = New System.Drawing.Point(0, 0)
        Me.navBarControl.Name = "navBarControl"
        Me.navBarControl.OptionsNavPane.ExpandedWidth = 140
        Me.navBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.navBarControl.Size = New System.Drawing.Size(140, 427)
        Me.navBarControl.SmallImages = Me.navbarImageList
        Me.navBarControl.TabIndex = 7
        Me.navBarControl.Text = "navBarControl1"
        Me.navBarControl.View = New DevExpress.XtraNavBar.ViewInfo.SkinNavigationPaneViewInfoRegistrator()
        '
        'mailGroup
        '
        Me.mailGroup.Caption = "Correo"
        Me.mailGroup.Expanded = True
        Me.mailGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.inboxIte), New DevExpress.XtraNavBar.NavBarItemLink(Me.outboxItem)})
        Me.mailGroup.LargeImageIndex = 0
        Me.mailGroup.Name = "mailGroup"
        '
        'inboxIte
        '
        Me.inboxIte.Caption = "Bandeja de entrada"
        Me.inboxIte.Name = "inboxIte"
        Me.inboxIte.SmallImageIndex = 0
        '
        'outboxItem
        '
        Me.outboxItem.Caption = "Elementos enviados"
        Me.outboxItem.Name = "outboxItem"
        Me.outboxItem.SmallImageIndex = 1
        '
        'OrganizerGroup
        '
        Me.OrganizerGroup.Caption = "Organizador"
        Me.OrganizerGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NewFlagItem), New DevExpress.XtraNavBar.NavBarItemLink(Me.calendarItem)})
        Me.OrganizerGroup.LargeImageIndex = 1
        Me.OrganizerGroup.Name = "OrganizerGroup"
        '
        'NewFlagItem
        '
        Me.NewFlagItem.Caption = "Avisos"
        Me.NewFlagItem.Name = "NewFlagItem"
        Me.NewFlagItem.SmallImageIndex = 9
        '
        'calendarItem
        '
        Me.calendarItem.Caption = "Calendario"
        Me.calendarItem.Name = "calendarItem"
        Me.calendarItem.SmallImageIndex = 4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "1372119845_message-already-read.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "1372119762_email_send.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "1372127888_gtk-refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1372131259_email.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1372128105_find.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1372192630_mail-replied.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1372192655_Update.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "1372201046_ChronologicalReview.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "1406258824_envelope.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "1406258839_Mail.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "1406258871_669348-letter.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "1406259062_mail-send-receive.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "1406259142_Bin_Full.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "1406263143_email.png")
        '
        'ReenviarBarButtonItem
        '
        Me.ReenviarBarButtonItem.Caption = "Reenviar Mensaje"
        Me.ReenviarBarButtonItem.Id = 12
        Me.ReenviarBarButtonItem.ImageIndex = 7
        Me.ReenviarBarButtonItem.LargeImageIndex = 2
        Me.ReenviarBarButtonItem.Name = "ReenviarBarButtonItem"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Reenviar Mensaje"
        Me.BarButtonItem1.Id = 12
        Me.BarButtonItem1.ImageIndex = 7
        Me.BarButtonItem1.LargeImageIndex = 2
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Caption = "BarEditItem1"
        Me.BarEditItem1.Edit = Me.RepositoryItemProgressBar2
        Me.BarEditItem1.Id = 17
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'RepositoryItemProgressBar2
        '
        Me.RepositoryItemProgressBar2.Name = "RepositoryItemProgressBar2"
        '
        'RibbonPageCategory1
        '
        Me.RibbonPageCategory1.Name = "RibbonPageCategory1"
        Me.RibbonPageCategory1.Text = "Mensajes"
        '
        'xPWC230011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(820, 602)
        Me.Name = "xPWC230011"
        Me.Text = "Mensajes del sistema"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repositoryItemImageComboBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.navBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents inboxRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Private WithEvents gridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repositoryItemImageComboBox5 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private WithEvents navbarImageList As System.Windows.Forms.ImageList
    Private WithEvents navbarImageListLarge As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents navBarControl As DevExpress.XtraNavBar.NavBarControl
    Private WithEvents mailGroup As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents inboxIte As DevExpress.XtraNavBar.NavBarItem
    Private WithEvents outboxItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NewFlagItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents OrganizerGroup As DevExpress.XtraNavBar.NavBarGroup
    Private WithEvents calendarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents CtrL_Inbox1 As Controls.CTRL_Inbox
    Friend WithEvents NewMessageBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteAllBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RefrechBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NoreadBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReSendBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReenviarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemProgressBar2 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents AvisoRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents avisonuevoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageCategory1 As DevExpress.XtraBars.Ribbon.RibbonPageCategory
    Friend WithEvents MailFuturoPoolingBarButtonItem2 As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
