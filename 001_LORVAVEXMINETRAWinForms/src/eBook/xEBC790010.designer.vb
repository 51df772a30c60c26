Namespace eBook
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class xEBC790010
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
            Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC790010))
            Me.HeaderDetail_Editor = New LORVAVEX.MINETRA.WinForms.eBook.BookHeaderDetail_CapturaControl()
            Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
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
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
            Me.RibbonControl.LargeImages = Me.LargeImageCollection
            Me.RibbonControl.MaxItemId = 10
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(779, 131)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.HeaderDetail_Editor)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
            Me.ClientPanel.Size = New System.Drawing.Size(779, 422)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
            '
            'HeaderDetail_Editor
            '
            Me.HeaderDetail_Editor.BookId = 0
            Me.HeaderDetail_Editor.Dock = System.Windows.Forms.DockStyle.Fill
            Me.HeaderDetail_Editor.GrupoValue = 0
            Me.HeaderDetail_Editor.IdCaptura = 0
            Me.HeaderDetail_Editor.IsAccountingSystem = False
            Me.HeaderDetail_Editor.Location = New System.Drawing.Point(0, 0)
            Me.HeaderDetail_Editor.Name = "HeaderDetail_Editor"
            Me.HeaderDetail_Editor.Size = New System.Drawing.Size(779, 422)
            Me.HeaderDetail_Editor.TabIndex = 0
            Me.HeaderDetail_Editor.TemplateId = 0
            '
            'GeneralRibbonPage
            '
            Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
            Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
            Me.GeneralRibbonPage.Text = "General"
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
            Me.SaveBarButtonItem.Id = 7
            Me.SaveBarButtonItem.LargeImageIndex = 1
            Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
            ToolTipTitleItem2.Text = "Guardar"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Guardar información o Tecla <F10>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
            ToolTipTitleItem3.LeftIndent = 6
            ToolTipTitleItem3.Text = "RalleNia"
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            SuperToolTip1.Items.Add(ToolTipItem2)
            SuperToolTip1.Items.Add(ToolTipTitleItem3)
            Me.SaveBarButtonItem.SuperTip = SuperToolTip1
            '
            'LargeImageCollection
            '
            Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
            Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
            '
            'xEBC790010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.ClientSize = New System.Drawing.Size(779, 584)
            Me.KeyPreview = True
            Me.Name = "xEBC790010"
            Me.Text = "CAPTURA DE PÓLIZAS"
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Public WithEvents HeaderDetail_Editor As BookHeaderDetail_CapturaControl
    End Class
End Namespace
