<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESM100010
    Inherits MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESM100010))
        Me.ChangePasswordBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProgramInfoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UserShortcutNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.UserShortcutNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.ShortcutConfigurationNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.AddShortcutNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        Me.NewShortCutContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuevoAccesoDirectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserShortcutContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropiedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RibbonPopupMenu = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.MiscelaneosBarSubItem = New DevExpress.XtraBars.BarSubItem()
        Me.CtrL_Alertas1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.CTRL_Alertas()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserShortcutNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NewShortCutContextMenuStrip.SuspendLayout()
        Me.UserShortcutContextMenuStrip.SuspendLayout()
        CType(Me.RibbonPopupMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ChangePasswordBarButtonItem, Me.ProgramInfoBarButtonItem, Me.ExitBarButtonItem, Me.MiscelaneosBarSubItem})
        Me.RibbonControl.MaxItemId = 57
        Me.RibbonControl.SetPopupContextMenu(Me.RibbonControl, Me.RibbonPopupMenu)
        Me.RibbonControl.Size = New System.Drawing.Size(896, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'MainDefaultLookAndFeel
        '
        Me.MainDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "Documents New_32x32.png")
        Me.LargeImage.Images.SetKeyName(1, "Documents Timestamp_32x32.png")
        Me.LargeImage.Images.SetKeyName(2, "Documents Check Out_32x32.png")
        Me.LargeImage.Images.SetKeyName(3, "Documents Check_32x32.png")
        Me.LargeImage.Images.SetKeyName(4, "Documents Delete_32x32.png")
        Me.LargeImage.Images.SetKeyName(5, "Perspective Save Configuration_32x32.png")
        Me.LargeImage.Images.SetKeyName(6, "Group_32x32.png")
        Me.LargeImage.Images.SetKeyName(7, "Shipping 2.png")
        Me.LargeImage.Images.SetKeyName(8, "Software.png")
        Me.LargeImage.Images.SetKeyName(9, "Bank 2 Add_32x32.png")
        Me.LargeImage.Images.SetKeyName(10, "Building_32x32.png")
        Me.LargeImage.Images.SetKeyName(11, "Graphic-Design_32x32.png")
        Me.LargeImage.Images.SetKeyName(12, "Industrial_32x32.png")
        Me.LargeImage.Images.SetKeyName(13, "Industrial-2_32x32.png")
        Me.LargeImage.Images.SetKeyName(14, "Mathematics_32x32.png")
        Me.LargeImage.Images.SetKeyName(15, "Printing-and-Publishing_32x32.png")
        Me.LargeImage.Images.SetKeyName(16, "Security_32x32.png")
        Me.LargeImage.Images.SetKeyName(17, "Mail List.png")
        Me.LargeImage.Images.SetKeyName(18, "Logout.png")
        Me.LargeImage.Images.SetKeyName(19, "Check Book.png")
        Me.LargeImage.Images.SetKeyName(20, "confg_32.png")
        Me.LargeImage.Images.SetKeyName(21, "Favorites.png")
        Me.LargeImage.Images.SetKeyName(22, "Information.png")
        Me.LargeImage.Images.SetKeyName(23, "Objects 2.png")
        Me.LargeImage.Images.SetKeyName(24, "Security 2.png")
        Me.LargeImage.Images.SetKeyName(25, "Folder 2.png")
        Me.LargeImage.Images.SetKeyName(26, "Redo.png")
        Me.LargeImage.Images.SetKeyName(27, "Symbol Configuration 2.png")
        Me.LargeImage.Images.SetKeyName(28, "Display Add.png")
        Me.LargeImage.Images.SetKeyName(29, "enable.png")
        Me.LargeImage.Images.SetKeyName(30, "folder.png")
        Me.LargeImage.Images.SetKeyName(31, "inf_32.png")
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject("SmallImageStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, "User 3_12x12.png")
        Me.SmallImageStatus.Images.SetKeyName(1, "Software.png")
        Me.SmallImageStatus.Images.SetKeyName(2, "Window.png")
        Me.SmallImageStatus.Images.SetKeyName(3, "Symbol New.png")
        Me.SmallImageStatus.Images.SetKeyName(4, "Symbol Information 2.png")
        Me.SmallImageStatus.Images.SetKeyName(5, "Email Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(6, "Flag.png")
        Me.SmallImageStatus.Images.SetKeyName(7, "Redo.png")
        Me.SmallImageStatus.Images.SetKeyName(8, "Symbol Configuration 2.png")
        Me.SmallImageStatus.Images.SetKeyName(9, "Display Add.png")
        Me.SmallImageStatus.Images.SetKeyName(10, "enable.png")
        Me.SmallImageStatus.Images.SetKeyName(11, "folder.png")
        Me.SmallImageStatus.Images.SetKeyName(12, "inf_32.png")
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(849, 49)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 340)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.MiscelaneosBarSubItem)
        '
        'ChangePasswordBarButtonItem
        '
        Me.ChangePasswordBarButtonItem.Caption = "&A. Cambiar Contraseña"
        Me.ChangePasswordBarButtonItem.Description = "Utilice esta opción para cambiar la contraseña de su usuario para poder entrar al" & _
    " sistema."
        Me.ChangePasswordBarButtonItem.Id = 49
        Me.ChangePasswordBarButtonItem.LargeImageIndex = 24
        Me.ChangePasswordBarButtonItem.Name = "ChangePasswordBarButtonItem"
        '
        'ProgramInfoBarButtonItem
        '
        Me.ProgramInfoBarButtonItem.Caption = "&B. Acerca de este programa"
        Me.ProgramInfoBarButtonItem.Description = "Mediante esta opción usted podrá ver la información básica de este programa."
        Me.ProgramInfoBarButtonItem.Id = 50
        Me.ProgramInfoBarButtonItem.LargeImageIndex = 22
        Me.ProgramInfoBarButtonItem.Name = "ProgramInfoBarButtonItem"
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = "&Z. Salir"
        Me.ExitBarButtonItem.Description = "Cerrar sesión o salir del programa."
        Me.ExitBarButtonItem.Id = 51
        Me.ExitBarButtonItem.LargeImageIndex = 18
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        '
        'UserShortcutNavBarControl
        '
        Me.UserShortcutNavBarControl.ActiveGroup = Me.UserShortcutNavBarGroup
        Me.UserShortcutNavBarControl.ContentButtonHint = Nothing
        Me.UserShortcutNavBarControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.UserShortcutNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.UserShortcutNavBarGroup, Me.ShortcutConfigurationNavBarGroup})
        Me.UserShortcutNavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.AddShortcutNavBarItem})
        Me.UserShortcutNavBarControl.LargeImages = Me.LargeImage
        Me.UserShortcutNavBarControl.Location = New System.Drawing.Point(0, 49)
        Me.UserShortcutNavBarControl.Name = "UserShortcutNavBarControl"
        Me.UserShortcutNavBarControl.OptionsNavPane.ExpandButtonMode = DevExpress.Utils.Controls.ExpandButtonMode.Inverted
        Me.UserShortcutNavBarControl.OptionsNavPane.ExpandedWidth = 140
        Me.UserShortcutNavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed
        Me.UserShortcutNavBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.UserShortcutNavBarControl.Size = New System.Drawing.Size(35, 340)
        Me.UserShortcutNavBarControl.SmallImages = Me.SmallImageStatus
        Me.UserShortcutNavBarControl.TabIndex = 11
        Me.UserShortcutNavBarControl.Text = "Accesos Directos"
        '
        'UserShortcutNavBarGroup
        '
        Me.UserShortcutNavBarGroup.Caption = "Accesos Directos"
        Me.UserShortcutNavBarGroup.Expanded = True
        Me.UserShortcutNavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.UserShortcutNavBarGroup.LargeImageIndex = 26
        Me.UserShortcutNavBarGroup.Name = "UserShortcutNavBarGroup"
        Me.UserShortcutNavBarGroup.SmallImageIndex = 7
        '
        'ShortcutConfigurationNavBarGroup
        '
        Me.ShortcutConfigurationNavBarGroup.Caption = "Configuracion Accesos Directos"
        Me.ShortcutConfigurationNavBarGroup.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.ShortcutConfigurationNavBarGroup.Hint = "Configuracion de los accesos directos"
        Me.ShortcutConfigurationNavBarGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.AddShortcutNavBarItem)})
        Me.ShortcutConfigurationNavBarGroup.LargeImageIndex = 27
        Me.ShortcutConfigurationNavBarGroup.Name = "ShortcutConfigurationNavBarGroup"
        Me.ShortcutConfigurationNavBarGroup.SmallImageIndex = 8
        '
        'AddShortcutNavBarItem
        '
        Me.AddShortcutNavBarItem.Caption = "Agregar Acceso Directo"
        Me.AddShortcutNavBarItem.Hint = "Agregar un nuevo acceso directo"
        Me.AddShortcutNavBarItem.LargeImageIndex = 28
        Me.AddShortcutNavBarItem.Name = "AddShortcutNavBarItem"
        Me.AddShortcutNavBarItem.SmallImageIndex = 9
        '
        'NewShortCutContextMenuStrip
        '
        Me.NewShortCutContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoAccesoDirectoToolStripMenuItem})
        Me.NewShortCutContextMenuStrip.Name = "NewShortCutContextMenuStrip"
        Me.NewShortCutContextMenuStrip.Size = New System.Drawing.Size(192, 26)
        '
        'NuevoAccesoDirectoToolStripMenuItem
        '
        Me.NuevoAccesoDirectoToolStripMenuItem.Name = "NuevoAccesoDirectoToolStripMenuItem"
        Me.NuevoAccesoDirectoToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.NuevoAccesoDirectoToolStripMenuItem.Text = "Nuevo Acceso Directo"
        '
        'UserShortcutContextMenuStrip
        '
        Me.UserShortcutContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbrirToolStripMenuItem, Me.BorrarToolStripMenuItem, Me.ToolStripMenuItem1, Me.PropiedadesToolStripMenuItem})
        Me.UserShortcutContextMenuStrip.Name = "UserShortcutContextMenuStrip"
        Me.UserShortcutContextMenuStrip.Size = New System.Drawing.Size(140, 76)
        '
        'AbrirToolStripMenuItem
        '
        Me.AbrirToolStripMenuItem.Name = "AbrirToolStripMenuItem"
        Me.AbrirToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AbrirToolStripMenuItem.Text = "Abrir"
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BorrarToolStripMenuItem.Text = "Borrar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(136, 6)
        '
        'PropiedadesToolStripMenuItem
        '
        Me.PropiedadesToolStripMenuItem.Name = "PropiedadesToolStripMenuItem"
        Me.PropiedadesToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PropiedadesToolStripMenuItem.Text = "Propiedades"
        '
        'RibbonPopupMenu
        '
        Me.RibbonPopupMenu.ItemLinks.Add(Me.ExitBarButtonItem)
        Me.RibbonPopupMenu.Name = "RibbonPopupMenu"
        Me.RibbonPopupMenu.Ribbon = Me.RibbonControl
        '
        'MiscelaneosBarSubItem
        '
        Me.MiscelaneosBarSubItem.Caption = "&W. Miscelaneos"
        Me.MiscelaneosBarSubItem.Id = 54
        Me.MiscelaneosBarSubItem.ImageIndex = 11
        Me.MiscelaneosBarSubItem.LargeImageIndex = 25
        Me.MiscelaneosBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangePasswordBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ProgramInfoBarButtonItem)})
        Me.MiscelaneosBarSubItem.Name = "MiscelaneosBarSubItem"
        '
        'CtrL_Alertas1
        '
        Me.CtrL_Alertas1.Alertas = Nothing
        Me.CtrL_Alertas1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrL_Alertas1.Location = New System.Drawing.Point(607, 207)
        Me.CtrL_Alertas1.Name = "CtrL_Alertas1"
        Me.CtrL_Alertas1.Size = New System.Drawing.Size(242, 153)
        Me.CtrL_Alertas1.TabIndex = 12
        Me.CtrL_Alertas1.Visible = False
        '
        'xESM100010
        '
        Me.Appearance.Image = CType(resources.GetObject("xESM100010.Appearance.Image"), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(896, 420)
        Me.Controls.Add(Me.CtrL_Alertas1)
        Me.Controls.Add(Me.UserShortcutNavBarControl)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "xESM100010"
        Me.Text = "Minetra"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.XtraMinetraToolBar1, 0)
        Me.Controls.SetChildIndex(Me.UserShortcutNavBarControl, 0)
        Me.Controls.SetChildIndex(Me.CtrL_Alertas1, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserShortcutNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NewShortCutContextMenuStrip.ResumeLayout(False)
        Me.UserShortcutContextMenuStrip.ResumeLayout(False)
        CType(Me.RibbonPopupMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChangePasswordBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProgramInfoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UserShortcutNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents UserShortcutNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents ShortcutConfigurationNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents AddShortcutNavBarItem As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NewShortCutContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NuevoAccesoDirectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserShortcutContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropiedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonPopupMenu As DevExpress.XtraBars.PopupMenu
    Friend WithEvents MiscelaneosBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents CtrL_Alertas1 As MINETRA.WinForms.eBook.Controls.CTRL_Alertas
End Class
