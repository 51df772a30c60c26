Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC140012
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
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC140012))
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ActualHelpsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.ActualHelpsListBoxControl = New DevExpress.XtraEditors.ListBoxControl()
        Me.VistGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.PreviewGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PreviewGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pnlSelection = New System.Windows.Forms.Panel()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActualHelpsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActualHelpsGroupControl.SuspendLayout()
        CType(Me.ActualHelpsListBoxControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VistGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VistGroupControl.SuspendLayout()
        CType(Me.PreviewGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSelection.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 12
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlSelection)
        Me.ClientPanel.Controls.Add(Me.VistGroupControl)
        Me.ClientPanel.Controls.Add(Me.ActualHelpsGroupControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 9
        Me.AddBarButtonItem.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Mediante esta opción podrá agregar nuevas configuraciones para las ayudas."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "SoftDemo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 10
        Me.EditBarButtonItem.LargeImageIndex = 3
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Le permite editar la configuración de una ayuda existente."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "SoftDemo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 11
        Me.DeleteBarButtonItem.LargeImageIndex = 2
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Eliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Brinda la posibilidad de eliminar la configuración de la ayuda seleccionada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "SoftDemo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'ActualHelpsGroupControl
        '
        Me.ActualHelpsGroupControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ActualHelpsGroupControl.Controls.Add(Me.ActualHelpsListBoxControl)
        Me.ActualHelpsGroupControl.Location = New System.Drawing.Point(12, 6)
        Me.ActualHelpsGroupControl.Name = "ActualHelpsGroupControl"
        Me.ActualHelpsGroupControl.Size = New System.Drawing.Size(307, 344)
        Me.ActualHelpsGroupControl.TabIndex = 0
        Me.ActualHelpsGroupControl.Text = "Ayudas actuales"
        '
        'ActualHelpsListBoxControl
        '
        Me.ActualHelpsListBoxControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ActualHelpsListBoxControl.Location = New System.Drawing.Point(2, 21)
        Me.ActualHelpsListBoxControl.Name = "ActualHelpsListBoxControl"
        Me.ActualHelpsListBoxControl.Size = New System.Drawing.Size(303, 321)
        ToolTipTitleItem7.Text = "Ayudas actuales"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Muesta un listado con las ayudas existentes."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "SoftDemo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ActualHelpsListBoxControl.SuperTip = SuperToolTip4
        Me.ActualHelpsListBoxControl.TabIndex = 0
        '
        'VistGroupControl
        '
        Me.VistGroupControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VistGroupControl.Controls.Add(Me.PreviewGridControl)
        Me.VistGroupControl.Location = New System.Drawing.Point(325, 6)
        Me.VistGroupControl.Name = "VistGroupControl"
        Me.VistGroupControl.Size = New System.Drawing.Size(445, 344)
        Me.VistGroupControl.TabIndex = 1
        Me.VistGroupControl.Text = "Vista preliminar (Top 10)"
        '
        'PreviewGridControl
        '
        Me.PreviewGridControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewGridControl.Location = New System.Drawing.Point(2, 21)
        Me.PreviewGridControl.MainView = Me.PreviewGridView
        Me.PreviewGridControl.MenuManager = Me.RibbonControl
        Me.PreviewGridControl.Name = "PreviewGridControl"
        Me.PreviewGridControl.Size = New System.Drawing.Size(441, 321)
        Me.PreviewGridControl.TabIndex = 0
        Me.PreviewGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PreviewGridView, Me.GridView2})
        '
        'PreviewGridView
        '
        Me.PreviewGridView.GridControl = Me.PreviewGridControl
        Me.PreviewGridView.Name = "PreviewGridView"
        Me.PreviewGridView.OptionsBehavior.Editable = False
        Me.PreviewGridView.OptionsBehavior.ReadOnly = True
        Me.PreviewGridView.OptionsNavigation.AutoFocusNewRow = True
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.PreviewGridControl
        Me.GridView2.Name = "GridView2"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Symbol Add 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Symbol Check 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Symbol Delete 2.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Symbol Pencil.png")
        '
        'pnlSelection
        '
        Me.pnlSelection.Controls.Add(Me.CancelSimpleButton)
        Me.pnlSelection.Controls.Add(Me.SelectSimpleButton)
        Me.pnlSelection.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSelection.Location = New System.Drawing.Point(0, 350)
        Me.pnlSelection.Name = "pnlSelection"
        Me.pnlSelection.Size = New System.Drawing.Size(782, 54)
        Me.pnlSelection.TabIndex = 4
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = My.Resources.Resources.cancel_24
        Me.CancelSimpleButton.Location = New System.Drawing.Point(660, 6)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(106, 37)
        Me.CancelSimpleButton.TabIndex = 3
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'SelectSimpleButton
        '
        Me.SelectSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectSimpleButton.Image = My.Resources.Resources.check_24
        Me.SelectSimpleButton.Location = New System.Drawing.Point(548, 6)
        Me.SelectSimpleButton.Name = "SelectSimpleButton"
        Me.SelectSimpleButton.Size = New System.Drawing.Size(106, 37)
        ToolTipTitleItem9.Text = "Seleccionar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Selecciona la ayuda que desea utilizar."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "SoftDemo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SelectSimpleButton.SuperTip = SuperToolTip5
        Me.SelectSimpleButton.TabIndex = 2
        Me.SelectSimpleButton.Text = "Seleccionar"
        '
        'xEBC140012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.CancelSimpleButton
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC140012"
        Me.Text = "Configuración de Ayuda"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActualHelpsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActualHelpsGroupControl.ResumeLayout(False)
        CType(Me.ActualHelpsListBoxControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VistGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VistGroupControl.ResumeLayout(False)
        CType(Me.PreviewGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSelection.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents VistGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ActualHelpsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PreviewGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PreviewGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ActualHelpsListBoxControl As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents pnlSelection As System.Windows.Forms.Panel
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
