<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eBookGeneralRibbonForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eBookGeneralRibbonForm))
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem22 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem23 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem24 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem43 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem25 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.GeneralSmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.HelpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.ClientPanel = New DevExpress.XtraEditors.PanelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.Minetra2
        Me.RibbonControl.AutoSizeItems = True
        Me.RibbonControl.ButtonGroupsVertAlign = DevExpress.Utils.VertAlignment.Center
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Images = Me.GeneralSmallImageCollection
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.FormNameBarStaticItem, Me.ExitBarButtonItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgramMessageBarStaticItem, Me.ProgressBarEditItem, Me.HelpBarButtonItem})
        Me.RibbonControl.ItemsVertAlign = DevExpress.Utils.VertAlignment.Center
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemProgressBar1})
        Me.RibbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2013
        Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.ShowOnMultiplePages
        Me.RibbonControl.ShowToolbarCustomizeItem = False
        Me.RibbonControl.Size = New System.Drawing.Size(780, 49)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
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
        'FormNameBarStaticItem
        '
        Me.FormNameBarStaticItem.Caption = "FormName"
        Me.FormNameBarStaticItem.Description = "FormName"
        Me.FormNameBarStaticItem.Id = 0
        Me.FormNameBarStaticItem.ImageOptions.ImageIndex = 2
        Me.FormNameBarStaticItem.ItemAppearance.Normal.Options.UseBorderColor = True
        Me.FormNameBarStaticItem.Name = "FormNameBarStaticItem"
        ToolTipTitleItem20.Text = "Nombre de la forma"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Indica el nombre de esta forma, cada forma tiene su identificador unico, esto le" & _
    " puede ayudar a identificar la forma en la cual tiene dudas o para reportar pro" & _
    "blemas."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem20)
        SuperToolTip7.Items.Add(ToolTipItem22)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip7.Items.Add(ToolTipTitleItem21)
        Me.FormNameBarStaticItem.SuperTip = SuperToolTip7
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarButtonItem.Caption = "Salir"
        Me.ExitBarButtonItem.Description = "Exit the form"
        Me.ExitBarButtonItem.Id = 1
        Me.ExitBarButtonItem.ImageOptions.ImageIndex = 0
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        ToolTipTitleItem22.Text = "Salir"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Salir de la pantalla actual."
        ToolTipTitleItem23.LeftIndent = 6
        ToolTipTitleItem23.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem22)
        SuperToolTip8.Items.Add(ToolTipItem23)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip8.Items.Add(ToolTipTitleItem23)
        Me.ExitBarButtonItem.SuperTip = SuperToolTip8
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "VersionNumber"
        Me.VersionBarStaticItem.Description = "Program version"
        Me.VersionBarStaticItem.Id = 2
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        ToolTipTitleItem36.Text = "Version del programa"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Indica la version actual del programa"
        ToolTipTitleItem37.LeftIndent = 6
        ToolTipTitleItem37.Text = "RalleNia"
        SuperToolTip12.Items.Add(ToolTipTitleItem36)
        SuperToolTip12.Items.Add(ToolTipItem37)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem22)
        SuperToolTip12.Items.Add(ToolTipTitleItem37)
        Me.VersionBarStaticItem.SuperTip = SuperToolTip12
        '
        'UserNameBarStaticItem
        '
        Me.UserNameBarStaticItem.Caption = "UserName"
        Me.UserNameBarStaticItem.Description = "User name"
        Me.UserNameBarStaticItem.Id = 3
        Me.UserNameBarStaticItem.ImageOptions.ImageIndex = 1
        Me.UserNameBarStaticItem.Name = "UserNameBarStaticItem"
        ToolTipTitleItem38.Text = "Nombre del usuario"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Indica el usuario con el cual inicio sesion."
        ToolTipTitleItem39.LeftIndent = 6
        ToolTipTitleItem39.Text = "RalleNia"
        SuperToolTip13.Items.Add(ToolTipTitleItem38)
        SuperToolTip13.Items.Add(ToolTipItem39)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem23)
        SuperToolTip13.Items.Add(ToolTipTitleItem39)
        Me.UserNameBarStaticItem.SuperTip = SuperToolTip13
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ProgramMessageBarStaticItem.Caption = "ProgramMessage"
        Me.ProgramMessageBarStaticItem.Description = "Program message"
        Me.ProgramMessageBarStaticItem.Id = 4
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        ToolTipTitleItem40.Text = "Mensaje del programa"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Es el area de mensajes del programa, sirve para que el programa le envie mensaje" & _
    "s de estado o ayudas para su captura."
        ToolTipTitleItem41.LeftIndent = 6
        ToolTipTitleItem41.Text = "RalleNia"
        SuperToolTip14.Items.Add(ToolTipTitleItem40)
        SuperToolTip14.Items.Add(ToolTipItem41)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem24)
        SuperToolTip14.Items.Add(ToolTipTitleItem41)
        Me.ProgramMessageBarStaticItem.SuperTip = SuperToolTip14
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ProgressBarEditItem.Edit = Me.RepositoryItemProgressBar1
        Me.ProgressBarEditItem.Id = 5
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'HelpBarButtonItem
        '
        Me.HelpBarButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.HelpBarButtonItem.Caption = "Documentación"
        Me.HelpBarButtonItem.Description = "Abre una pantalla que permite ver la documentación de este formulario."
        Me.HelpBarButtonItem.Id = 6
        Me.HelpBarButtonItem.ImageOptions.ImageIndex = 3
        Me.HelpBarButtonItem.Name = "HelpBarButtonItem"
        ToolTipTitleItem42.Text = "Documentación"
        ToolTipItem43.LeftIndent = 6
        ToolTipItem43.Text = "Abre una pantalla que permite ver la documentación de este formulario."
        ToolTipTitleItem43.LeftIndent = 6
        ToolTipTitleItem43.Text = "RalleNia"
        SuperToolTip15.Items.Add(ToolTipTitleItem42)
        SuperToolTip15.Items.Add(ToolTipItem43)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem25)
        SuperToolTip15.Items.Add(ToolTipTitleItem43)
        Me.HelpBarButtonItem.SuperTip = SuperToolTip15
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.FormNameBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.VersionBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.UserNameBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgramMessageBarStaticItem)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 548)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(780, 31)
        '
        'ClientPanel
        '
        Me.ClientPanel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ClientPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Name = "ClientPanel"
        Me.ClientPanel.Size = New System.Drawing.Size(780, 499)
        Me.ClientPanel.TabIndex = 2
        '
        'eBookGeneralRibbonForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Controls.Add(Me.ClientPanel)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "eBookGeneralRibbonForm"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "eBookGeneralRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Public WithEvents ClientPanel As DevExpress.XtraEditors.PanelControl
    Public WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents GeneralSmallImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Public WithEvents RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Public WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents HelpBarButtonItem As DevExpress.XtraBars.BarButtonItem

End Class
