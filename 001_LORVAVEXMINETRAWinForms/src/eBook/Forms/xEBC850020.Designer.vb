Namespace eBOOK.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC850020
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Descartar reemplazos de formulario para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC850020))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.CtrL_IntegratorCapture1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorCapture()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.GuardarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DesignRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveDesignBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ResetDesignBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NotasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.GuardarBarButtonItem, Me.SaveDesignBarButtonItem, Me.ResetDesignBarButtonItem, Me.NotasBarButtonItem})
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.Size = New System.Drawing.Size(800, 141)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CtrL_IntegratorCapture1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
        Me.ClientPanel.Size = New System.Drawing.Size(800, 285)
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
        'CtrL_IntegratorCapture1
        '
        Me.CtrL_IntegratorCapture1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CtrL_IntegratorCapture1.IntegratorId = 0
        Me.CtrL_IntegratorCapture1.IntegratorKey = Nothing
        Me.CtrL_IntegratorCapture1.Location = New System.Drawing.Point(0, 0)
        Me.CtrL_IntegratorCapture1.Name = "CtrL_IntegratorCapture1"
        Me.CtrL_IntegratorCapture1.ParentRibbonControl = Nothing
        Me.CtrL_IntegratorCapture1.SelectedId = 0
        Me.CtrL_IntegratorCapture1.Size = New System.Drawing.Size(800, 285)
        Me.CtrL_IntegratorCapture1.TabIndex = 0
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.GeneralRibbonPageGroup, Me.RibbonPageGroup1, Me.DesignRibbonPageGroup})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'GeneralRibbonPageGroup
        '
        Me.GeneralRibbonPageGroup.ItemLinks.Add(Me.GuardarBarButtonItem)
        Me.GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        Me.GeneralRibbonPageGroup.Text = "General"
        '
        'GuardarBarButtonItem
        '
        Me.GuardarBarButtonItem.Caption = "Guardar"
        Me.GuardarBarButtonItem.Id = 9
        Me.GuardarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("GuardarBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.GuardarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("GuardarBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.GuardarBarButtonItem.Name = "GuardarBarButtonItem"
        Me.GuardarBarButtonItem.Enabled = False
        Me.GuardarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DesignRibbonPageGroup
        '
        Me.DesignRibbonPageGroup.ItemLinks.Add(Me.SaveDesignBarButtonItem)
        Me.DesignRibbonPageGroup.ItemLinks.Add(Me.ResetDesignBarButtonItem)
        Me.DesignRibbonPageGroup.Name = "DesignRibbonPageGroup"
        Me.DesignRibbonPageGroup.Text = "Personalizar diseño"
        Me.DesignRibbonPageGroup.Visible = False
        '
        'SaveDesignBarButtonItem
        '
        Me.SaveDesignBarButtonItem.Caption = "Guardar"
        Me.SaveDesignBarButtonItem.Id = 10
        Me.SaveDesignBarButtonItem.ImageOptions.Image = CType(resources.GetObject("SaveDesignBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.SaveDesignBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("SaveDesignBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.SaveDesignBarButtonItem.Name = "SaveDesignBarButtonItem"
        '
        'ResetDesignBarButtonItem
        '
        Me.ResetDesignBarButtonItem.Caption = "Reestablecer"
        Me.ResetDesignBarButtonItem.Id = 11
        Me.ResetDesignBarButtonItem.ImageOptions.Image = CType(resources.GetObject("ResetDesignBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
        Me.ResetDesignBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("ResetDesignBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.ResetDesignBarButtonItem.Name = "ResetDesignBarButtonItem"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NotasBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Otros"
        '
        'NotasBarButtonItem
        '
        Me.NotasBarButtonItem.Caption = "Notas"
        Me.NotasBarButtonItem.Id = 13
        Me.NotasBarButtonItem.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.NotasBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.NotasBarButtonItem.Name = "NotasBarButtonItem"
        ToolTipTitleItem1.Text = "Notas del documento"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        Me.NotasBarButtonItem.SuperTip = SuperToolTip1
        '
        'xEBC850020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.IconOptions.Icon = CType(resources.GetObject("xEBC850020.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "xEBC850020"
        Me.Text = "CAPTURA DE INTEGRADOR"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtrL_IntegratorCapture1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_IntegratorCapture
    Friend WithEvents GuardarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents GeneralRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveDesignBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ResetDesignBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DesignRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents NotasBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
