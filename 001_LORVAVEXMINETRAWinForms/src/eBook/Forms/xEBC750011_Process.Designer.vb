Namespace eBook.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBC750011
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
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC750011))
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim CLS_ButtonInfo1 As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo()
            Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
            Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            Me.PrincipalRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CtrL_Process1 = New CTRL_ButtonConfig()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            '
            'RibbonControl.ExpandCollapseItem
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
            Me.RibbonControl.LargeImages = Me.LargeImageCollection
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PrincipalRibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(788, 130)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.CtrL_Process1)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
            Me.ClientPanel.Size = New System.Drawing.Size(788, 470)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
            '
            'RepositoryItemProgressBar1
            '
            '
            'LargeImageCollection
            '
            Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
            Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
            Me.LargeImageCollection.Images.SetKeyName(2, "Books 3 Add.png")
            Me.LargeImageCollection.Images.SetKeyName(3, "exit_32_hot.png")
            Me.LargeImageCollection.Images.SetKeyName(4, "Data 0 Sitemap.png")
            Me.LargeImageCollection.Images.SetKeyName(5, "Search-Engines.png")
            Me.LargeImageCollection.Images.SetKeyName(6, "ExcelIcon64.png")
            Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
            Me.LargeImageCollection.Images.SetKeyName(8, "Printer Search.png")
            Me.LargeImageCollection.Images.SetKeyName(9, "Document 2 Add.png")
            Me.LargeImageCollection.Images.SetKeyName(10, "Document 2 Edit 2.png")
            Me.LargeImageCollection.Images.SetKeyName(11, "Security Security.png")
            Me.LargeImageCollection.Images.SetKeyName(12, "Security Delete.png")
            Me.LargeImageCollection.Images.SetKeyName(13, "add_24.png")
            Me.LargeImageCollection.Images.SetKeyName(14, "Data 1 Add.png")
            Me.LargeImageCollection.Images.SetKeyName(15, "Data 1 Configuration.png")
            Me.LargeImageCollection.Images.SetKeyName(16, "Data 1 Delete.png")
            Me.LargeImageCollection.Images.SetKeyName(17, "Save.png")
            '
            'PrincipalRibbonPage
            '
            Me.PrincipalRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup})
            Me.PrincipalRibbonPage.Name = "PrincipalRibbonPage"
            Me.PrincipalRibbonPage.Text = "Principal"
            '
            'PrincipalRibbonPageGroup
            '
            Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
            Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
            Me.PrincipalRibbonPageGroup.Text = "Principal"
            '
            'SaveBarButtonItem
            '
            Me.SaveBarButtonItem.Caption = "Guardar"
            Me.SaveBarButtonItem.Id = 7
            Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 17
            Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
            ToolTipTitleItem1.Text = "Guardar"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Guarda la configuración actual. Es importante llenar los datos que están en color " & _
    "rojo."
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "RalleNia"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.SaveBarButtonItem.SuperTip = SuperToolTip1
            '
            'CtrL_Process1
            '
            Me.CtrL_Process1.Cursor = System.Windows.Forms.Cursors.Default
            Me.CtrL_Process1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CtrL_Process1.Location = New System.Drawing.Point(0, 0)
            Me.CtrL_Process1.Name = "CtrL_Process1"
            CLS_ButtonInfo1.MinetraParameters = Nothing
            Me.CtrL_Process1.ProcessInfo = CLS_ButtonInfo1
            Me.CtrL_Process1.ShowGeneralInfoGroup = True
            Me.CtrL_Process1.Size = New System.Drawing.Size(788, 470)
            Me.CtrL_Process1.StatusBar = Nothing
            Me.CtrL_Process1.TabIndex = 0
            '
            'xEBC750011
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(788, 631)
            Me.Name = "xEBC750011"
            Me.Text = "CONFIGURACION DE PROCESOS"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
        Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection

        Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents PrincipalRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents CtrL_Process1 As CTRL_ButtonConfig
    End Class

End Namespace
