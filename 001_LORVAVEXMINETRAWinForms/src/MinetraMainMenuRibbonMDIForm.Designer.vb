<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MinetraMainMenuRibbonMDIForm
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
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.MainApplicationMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        Me.SmallImageStatus = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MainDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.MainAlertControl = New DevExpress.XtraBars.Alerter.AlertControl(Me.components)
        Me.ActualTimeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.blblForma = New DevExpress.XtraBars.BarStaticItem()
        Me.blblVersion = New DevExpress.XtraBars.BarStaticItem()
        Me.blblUsuario = New DevExpress.XtraBars.BarStaticItem()
        Me.blblProyecto = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgramMessageBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.MailboxBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.FlagsBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.AlertBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ActualTimeBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.XtraMinetraToolBar1 = New LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ExitBarButtonItem, Me.blblForma, Me.blblVersion, Me.blblUsuario, Me.blblProyecto, Me.ProgramMessageBarStaticItem, Me.MailboxBarStaticItem, Me.FlagsBarStaticItem, Me.ProgressBarEditItem, Me.AlertBarStaticItem, Me.ActualTimeBarStaticItem})
        Me.RibbonControl.LargeImages = Me.LargeImage
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 49)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.Name = "MainApplicationMenu"
        Me.MainApplicationMenu.Ribbon = Me.RibbonControl
        '
        'MainDefaultLookAndFeel
        '
        Me.MainDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'ActualTimeTimer
        '
        Me.ActualTimeTimer.Interval = 30000
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = "Z. Salir"
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        '
        'blblForma
        '
        Me.blblForma.Caption = "Forma"
        Me.blblForma.Name = "blblForma"
        '
        'blblVersion
        '
        Me.blblVersion.Caption = "Version"
        Me.blblVersion.Name = "blblVersion"
        '
        'blblUsuario
        '
        Me.blblUsuario.Caption = "Usuario"
        Me.blblUsuario.Name = "blblUsuario"
        '
        'blblProyecto
        '
        Me.blblProyecto.Caption = "Proyecto"
        Me.blblProyecto.Name = "blblProyecto"
        '
        'ProgramMessageBarStaticItem
        '
        Me.ProgramMessageBarStaticItem.Name = "ProgramMessageBarStaticItem"
        '
        'MailboxBarStaticItem
        '
        Me.MailboxBarStaticItem.Name = "MailboxBarStaticItem"
        '
        'FlagsBarStaticItem
        '
        Me.FlagsBarStaticItem.Name = "FlagsBarStaticItem"
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Edit = Me.ProgressRepositoryItemProgressBar
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AlertBarStaticItem
        '
        Me.AlertBarStaticItem.Caption = "Alertas"
        Me.AlertBarStaticItem.Name = "AlertBarStaticItem"
        Me.AlertBarStaticItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'ActualTimeBarStaticItem
        '
        Me.ActualTimeBarStaticItem.Name = "ActualTimeBarStaticItem"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblForma)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblVersion)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblUsuario)
        Me.RibbonStatusBar.ItemLinks.Add(Me.blblProyecto)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgramMessageBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.MailboxBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.FlagsBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ProgressBarEditItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.AlertBarStaticItem)
        Me.RibbonStatusBar.ItemLinks.Add(Me.ActualTimeBarStaticItem)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 548)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(780, 31)
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(733, 49)
        Me.XtraMinetraToolBar1.Name = "XtraMinetraToolBar1"
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 499)
        Me.XtraMinetraToolBar1.TabIndex = 1
        '
        'MinetraMainMenuRibbonMDIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Controls.Add(Me.XtraMinetraToolBar1)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "MinetraMainMenuRibbonMDIForm"
        Me.Ribbon = Me.RibbonControl
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Minetra"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Public WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Public WithEvents MainApplicationMenu As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Public WithEvents LargeImage As DevExpress.Utils.ImageCollection
    Public WithEvents SmallImageStatus As DevExpress.Utils.ImageCollection
    Public WithEvents MainDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Public WithEvents MainAlertControl As DevExpress.XtraBars.Alerter.AlertControl
    Public WithEvents ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents blblForma As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblVersion As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblUsuario As DevExpress.XtraBars.BarStaticItem
    Public WithEvents blblProyecto As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgramMessageBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents MailboxBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents FlagsBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Public WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Public WithEvents AlertBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ActualTimeBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents XtraMinetraToolBar1 As LORVAVEX.MINETRA.WinForms.XtraMinetraToolBar
    Friend WithEvents ActualTimeTimer As System.Windows.Forms.Timer

End Class
