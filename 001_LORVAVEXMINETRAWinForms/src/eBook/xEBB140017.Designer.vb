Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBB140017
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBB140017))
        Me.FilterPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ClearSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AllSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SearchSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.chkEnableFilter3 = New System.Windows.Forms.CheckBox()
        Me.chkEnableFilter2 = New System.Windows.Forms.CheckBox()
        Me.cboConcatena3 = New System.Windows.Forms.ComboBox()
        Me.cboConcatena2 = New System.Windows.Forms.ComboBox()
        Me.dtpField3 = New System.Windows.Forms.DateTimePicker()
        Me.txtField3 = New System.Windows.Forms.TextBox()
        Me.cboCompare3 = New System.Windows.Forms.ComboBox()
        Me.cboField3 = New System.Windows.Forms.ComboBox()
        Me.dtpField2 = New System.Windows.Forms.DateTimePicker()
        Me.txtField2 = New System.Windows.Forms.TextBox()
        Me.cboCompare2 = New System.Windows.Forms.ComboBox()
        Me.cboField2 = New System.Windows.Forms.ComboBox()
        Me.dtpField1 = New System.Windows.Forms.DateTimePicker()
        Me.txtField1 = New System.Windows.Forms.TextBox()
        Me.cboCompare1 = New System.Windows.Forms.ComboBox()
        Me.cboField1 = New System.Windows.Forms.ComboBox()
        Me.FilterResultGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BookBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FilterResultGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AdvancedSearchRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.OptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.NavigateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterPanelControl.SuspendLayout()
        CType(Me.FilterResultGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterResultGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ExportExcelBarButtonItem, Me.NavigateBarButtonItem, Me.PreviewBarButtonItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.AdvancedSearchRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(786, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.FilterResultGridControl)
        Me.ClientPanel.Controls.Add(Me.FilterPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'FilterPanelControl
        '
        Me.FilterPanelControl.Controls.Add(Me.ClearSimpleButton)
        Me.FilterPanelControl.Controls.Add(Me.AllSimpleButton)
        Me.FilterPanelControl.Controls.Add(Me.SearchSimpleButton)
        Me.FilterPanelControl.Controls.Add(Me.chkEnableFilter3)
        Me.FilterPanelControl.Controls.Add(Me.chkEnableFilter2)
        Me.FilterPanelControl.Controls.Add(Me.cboConcatena3)
        Me.FilterPanelControl.Controls.Add(Me.cboConcatena2)
        Me.FilterPanelControl.Controls.Add(Me.dtpField3)
        Me.FilterPanelControl.Controls.Add(Me.txtField3)
        Me.FilterPanelControl.Controls.Add(Me.cboCompare3)
        Me.FilterPanelControl.Controls.Add(Me.cboField3)
        Me.FilterPanelControl.Controls.Add(Me.dtpField2)
        Me.FilterPanelControl.Controls.Add(Me.txtField2)
        Me.FilterPanelControl.Controls.Add(Me.cboCompare2)
        Me.FilterPanelControl.Controls.Add(Me.cboField2)
        Me.FilterPanelControl.Controls.Add(Me.dtpField1)
        Me.FilterPanelControl.Controls.Add(Me.txtField1)
        Me.FilterPanelControl.Controls.Add(Me.cboCompare1)
        Me.FilterPanelControl.Controls.Add(Me.cboField1)
        Me.FilterPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.FilterPanelControl.Name = "FilterPanelControl"
        Me.FilterPanelControl.Size = New System.Drawing.Size(786, 88)
        Me.FilterPanelControl.TabIndex = 0
        '
        'ClearSimpleButton
        '
        Me.ClearSimpleButton.Location = New System.Drawing.Point(613, 6)
        Me.ClearSimpleButton.Name = "ClearSimpleButton"
        Me.ClearSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearSimpleButton.TabIndex = 41
        Me.ClearSimpleButton.Text = "Limpiar"
        '
        'AllSimpleButton
        '
        Me.AllSimpleButton.Location = New System.Drawing.Point(532, 6)
        Me.AllSimpleButton.Name = "AllSimpleButton"
        Me.AllSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AllSimpleButton.TabIndex = 40
        Me.AllSimpleButton.Text = "Todos"
        '
        'SearchSimpleButton
        '
        Me.SearchSimpleButton.Location = New System.Drawing.Point(451, 6)
        Me.SearchSimpleButton.Name = "SearchSimpleButton"
        Me.SearchSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.SearchSimpleButton.TabIndex = 39
        Me.SearchSimpleButton.Text = "Buscar"
        '
        'chkEnableFilter3
        '
        Me.chkEnableFilter3.AutoSize = True
        Me.chkEnableFilter3.Location = New System.Drawing.Point(5, 64)
        Me.chkEnableFilter3.Name = "chkEnableFilter3"
        Me.chkEnableFilter3.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableFilter3.TabIndex = 38
        Me.chkEnableFilter3.UseVisualStyleBackColor = True
        '
        'chkEnableFilter2
        '
        Me.chkEnableFilter2.AutoSize = True
        Me.chkEnableFilter2.Location = New System.Drawing.Point(5, 36)
        Me.chkEnableFilter2.Name = "chkEnableFilter2"
        Me.chkEnableFilter2.Size = New System.Drawing.Size(15, 14)
        Me.chkEnableFilter2.TabIndex = 37
        Me.chkEnableFilter2.UseVisualStyleBackColor = True
        '
        'cboConcatena3
        '
        Me.cboConcatena3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConcatena3.Enabled = False
        Me.cboConcatena3.FormattingEnabled = True
        Me.cboConcatena3.Items.AddRange(New Object() {"Y", "O"})
        Me.cboConcatena3.Location = New System.Drawing.Point(36, 60)
        Me.cboConcatena3.Name = "cboConcatena3"
        Me.cboConcatena3.Size = New System.Drawing.Size(50, 21)
        Me.cboConcatena3.TabIndex = 36
        '
        'cboConcatena2
        '
        Me.cboConcatena2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConcatena2.Enabled = False
        Me.cboConcatena2.FormattingEnabled = True
        Me.cboConcatena2.Items.AddRange(New Object() {"Y", "O"})
        Me.cboConcatena2.Location = New System.Drawing.Point(36, 34)
        Me.cboConcatena2.Name = "cboConcatena2"
        Me.cboConcatena2.Size = New System.Drawing.Size(50, 21)
        Me.cboConcatena2.TabIndex = 35
        '
        'dtpField3
        '
        Me.dtpField3.Enabled = False
        Me.dtpField3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField3.Location = New System.Drawing.Point(325, 62)
        Me.dtpField3.Name = "dtpField3"
        Me.dtpField3.Size = New System.Drawing.Size(100, 21)
        Me.dtpField3.TabIndex = 34
        '
        'txtField3
        '
        Me.txtField3.Enabled = False
        Me.txtField3.Location = New System.Drawing.Point(325, 62)
        Me.txtField3.Name = "txtField3"
        Me.txtField3.Size = New System.Drawing.Size(120, 21)
        Me.txtField3.TabIndex = 33
        '
        'cboCompare3
        '
        Me.cboCompare3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare3.Enabled = False
        Me.cboCompare3.FormattingEnabled = True
        Me.cboCompare3.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare3.Location = New System.Drawing.Point(219, 62)
        Me.cboCompare3.Name = "cboCompare3"
        Me.cboCompare3.Size = New System.Drawing.Size(100, 21)
        Me.cboCompare3.TabIndex = 32
        '
        'cboField3
        '
        Me.cboField3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField3.Enabled = False
        Me.cboField3.FormattingEnabled = True
        Me.cboField3.Location = New System.Drawing.Point(92, 62)
        Me.cboField3.Name = "cboField3"
        Me.cboField3.Size = New System.Drawing.Size(121, 21)
        Me.cboField3.TabIndex = 31
        '
        'dtpField2
        '
        Me.dtpField2.Enabled = False
        Me.dtpField2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField2.Location = New System.Drawing.Point(325, 34)
        Me.dtpField2.Name = "dtpField2"
        Me.dtpField2.Size = New System.Drawing.Size(100, 21)
        Me.dtpField2.TabIndex = 30
        '
        'txtField2
        '
        Me.txtField2.Enabled = False
        Me.txtField2.Location = New System.Drawing.Point(325, 34)
        Me.txtField2.Name = "txtField2"
        Me.txtField2.Size = New System.Drawing.Size(120, 21)
        Me.txtField2.TabIndex = 29
        '
        'cboCompare2
        '
        Me.cboCompare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare2.Enabled = False
        Me.cboCompare2.FormattingEnabled = True
        Me.cboCompare2.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare2.Location = New System.Drawing.Point(219, 34)
        Me.cboCompare2.Name = "cboCompare2"
        Me.cboCompare2.Size = New System.Drawing.Size(100, 21)
        Me.cboCompare2.TabIndex = 28
        '
        'cboField2
        '
        Me.cboField2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField2.Enabled = False
        Me.cboField2.FormattingEnabled = True
        Me.cboField2.Location = New System.Drawing.Point(92, 34)
        Me.cboField2.Name = "cboField2"
        Me.cboField2.Size = New System.Drawing.Size(121, 21)
        Me.cboField2.TabIndex = 27
        '
        'dtpField1
        '
        Me.dtpField1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpField1.Location = New System.Drawing.Point(325, 6)
        Me.dtpField1.Name = "dtpField1"
        Me.dtpField1.Size = New System.Drawing.Size(100, 21)
        Me.dtpField1.TabIndex = 23
        '
        'txtField1
        '
        Me.txtField1.Location = New System.Drawing.Point(325, 6)
        Me.txtField1.Name = "txtField1"
        Me.txtField1.Size = New System.Drawing.Size(120, 21)
        Me.txtField1.TabIndex = 22
        '
        'cboCompare1
        '
        Me.cboCompare1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompare1.FormattingEnabled = True
        Me.cboCompare1.Items.AddRange(New Object() {"Igual", "Diferente", "Menor que", "Mayor que", "Menor Igual que", "Mayor Igual que"})
        Me.cboCompare1.Location = New System.Drawing.Point(219, 6)
        Me.cboCompare1.Name = "cboCompare1"
        Me.cboCompare1.Size = New System.Drawing.Size(100, 21)
        Me.cboCompare1.TabIndex = 21
        '
        'cboField1
        '
        Me.cboField1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboField1.FormattingEnabled = True
        Me.cboField1.Location = New System.Drawing.Point(92, 6)
        Me.cboField1.Name = "cboField1"
        Me.cboField1.Size = New System.Drawing.Size(121, 21)
        Me.cboField1.TabIndex = 20
        '
        'FilterResultGridControl
        '
        Me.FilterResultGridControl.DataSource = Me.BookBindingSource
        Me.FilterResultGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterResultGridControl.Location = New System.Drawing.Point(0, 88)
        Me.FilterResultGridControl.MainView = Me.FilterResultGridView
        Me.FilterResultGridControl.MenuManager = Me.RibbonControl
        Me.FilterResultGridControl.Name = "FilterResultGridControl"
        Me.FilterResultGridControl.Size = New System.Drawing.Size(786, 316)
        Me.FilterResultGridControl.TabIndex = 1
        Me.FilterResultGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FilterResultGridView})
        '
        'BookBindingSource
        '
        '
        'FilterResultGridView
        '
        Me.FilterResultGridView.GridControl = Me.FilterResultGridControl
        Me.FilterResultGridView.GroupPanelText = "Arrastra una columna aqui para filtrar en base a esa columna"
        Me.FilterResultGridView.Name = "FilterResultGridView"
        Me.FilterResultGridView.OptionsBehavior.Editable = False
        Me.FilterResultGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.FilterResultGridView.OptionsView.ColumnAutoWidth = False
        Me.FilterResultGridView.OptionsView.ShowFooter = True
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Id = 7
        Me.ExportExcelBarButtonItem.LargeImageIndex = 2
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem1.Text = "Exportar a Excel"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Exporta el contenido del grid a una hoja de excel."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Northwind Labs"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip1
        '
        'AdvancedSearchRibbonPage
        '
        Me.AdvancedSearchRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.OptionsRibbonPageGroup, Me.RibbonPageGroup1})
        Me.AdvancedSearchRibbonPage.Name = "AdvancedSearchRibbonPage"
        Me.AdvancedSearchRibbonPage.Text = "Busqueda Avanzada"
        '
        'OptionsRibbonPageGroup
        '
        Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.NavigateBarButtonItem)
        Me.OptionsRibbonPageGroup.Name = "OptionsRibbonPageGroup"
        Me.OptionsRibbonPageGroup.Text = "Opciones"
        '
        'NavigateBarButtonItem
        '
        Me.NavigateBarButtonItem.Caption = "Navegar"
        Me.NavigateBarButtonItem.Id = 8
        Me.NavigateBarButtonItem.LargeImageIndex = 1
        Me.NavigateBarButtonItem.Name = "NavigateBarButtonItem"
        ToolTipTitleItem3.Text = "Navegar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Abre un formulario que permite navegar entre los registros del book."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Northwind Labs"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.NavigateBarButtonItem.SuperTip = SuperToolTip2
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Document 2 Search.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Search.png")
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 9
        Me.PreviewBarButtonItem.LargeImageIndex = 3
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 10
        Me.SearchBarButtonItem.LargeImageIndex = 4
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'xEBB140017
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBB140017"
        Me.Text = "BUSQUEDA AVANZADA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterPanelControl.ResumeLayout(False)
        Me.FilterPanelControl.PerformLayout()
        CType(Me.FilterResultGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterResultGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FilterPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents chkEnableFilter3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableFilter2 As System.Windows.Forms.CheckBox
    Friend WithEvents cboConcatena3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboConcatena2 As System.Windows.Forms.ComboBox
    Friend WithEvents dtpField3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtField3 As System.Windows.Forms.TextBox
    Friend WithEvents cboCompare3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField3 As System.Windows.Forms.ComboBox
    Friend WithEvents dtpField2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtField2 As System.Windows.Forms.TextBox
    Friend WithEvents cboCompare2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField2 As System.Windows.Forms.ComboBox
    Friend WithEvents dtpField1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtField1 As System.Windows.Forms.TextBox
    Friend WithEvents cboCompare1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboField1 As System.Windows.Forms.ComboBox
    Friend WithEvents FilterResultGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FilterResultGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BookBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AdvancedSearchRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents OptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ClearSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AllSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SearchSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavigateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
