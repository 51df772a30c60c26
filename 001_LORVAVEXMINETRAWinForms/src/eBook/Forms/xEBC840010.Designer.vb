Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC840010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC840010))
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.OrderIndexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ViewLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.RelationTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PageDecriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PageNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FieldsLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.BookLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.CampoPadreRelacionalLookUpEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.BookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FieldsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PageNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PageDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RelationTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ViewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OrderIndexLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabConfigurationRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.MainRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.OrderIndexSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageDecriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CampoPadreRelacionalLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderIndexLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TabConfigurationRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "add_24.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "draw_24.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "delete_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "mail_32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "mailbox_32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_export.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "confg_32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Save Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Security.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "lock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "unlock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Bank 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Books 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Books 3 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Books 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Save.png")
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.OrderIndexSpinEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.ViewLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.RelationTypeComboBoxEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PageDecriptionTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.PageNameTextEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.FieldsLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.BookLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.CampoPadreRelacionalLookUpEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(834, 269, 1044, 689)
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(782, 418)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'OrderIndexSpinEdit
        '
        Me.OrderIndexSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OrderIndexSpinEdit.Location = New System.Drawing.Point(154, 180)
        Me.OrderIndexSpinEdit.MenuManager = Me.RibbonControl
        Me.OrderIndexSpinEdit.Name = "OrderIndexSpinEdit"
        Me.OrderIndexSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.OrderIndexSpinEdit.Properties.IsFloatValue = False
        Me.OrderIndexSpinEdit.Properties.Mask.EditMask = "N00"
        Me.OrderIndexSpinEdit.Size = New System.Drawing.Size(616, 20)
        Me.OrderIndexSpinEdit.StyleController = Me.GeneralLayoutControl
        Me.OrderIndexSpinEdit.TabIndex = 10
        Me.OrderIndexSpinEdit.ToolTip = "Indica el orden en el cual se dibujará la siguiente pestaña."
        '
        'ViewLookUpEdit
        '
        Me.ViewLookUpEdit.Location = New System.Drawing.Point(154, 36)
        Me.ViewLookUpEdit.Name = "ViewLookUpEdit"
        Me.ViewLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ViewLookUpEdit.Properties.NullText = "[Seleccione la vista a utilizar]"
        Me.ViewLookUpEdit.Size = New System.Drawing.Size(616, 20)
        Me.ViewLookUpEdit.StyleController = Me.GeneralLayoutControl
        Me.ViewLookUpEdit.TabIndex = 9
        '
        'RelationTypeComboBoxEdit
        '
        Me.RelationTypeComboBoxEdit.Location = New System.Drawing.Point(154, 156)
        Me.RelationTypeComboBoxEdit.Name = "RelationTypeComboBoxEdit"
        Me.RelationTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RelationTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"Uno a Uno", "Uno a Muchos"})
        Me.RelationTypeComboBoxEdit.Size = New System.Drawing.Size(616, 20)
        Me.RelationTypeComboBoxEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Tipo de Relacion"
        ToolTipItem1.LeftIndent = 6
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.RelationTypeComboBoxEdit.SuperTip = SuperToolTip1
        Me.RelationTypeComboBoxEdit.TabIndex = 8
        '
        'PageDecriptionTextEdit
        '
        Me.PageDecriptionTextEdit.Location = New System.Drawing.Point(154, 132)
        Me.PageDecriptionTextEdit.Name = "PageDecriptionTextEdit"
        Me.PageDecriptionTextEdit.Properties.MaxLength = 500
        Me.PageDecriptionTextEdit.Size = New System.Drawing.Size(616, 20)
        Me.PageDecriptionTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem3.Text = "Descripcion de la pestaña"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifique la descripcion de la pestaña que se creara en la pantalla principal de clientes para poder editar la informacion de este book adicional."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.PageDecriptionTextEdit.SuperTip = SuperToolTip2
        Me.PageDecriptionTextEdit.TabIndex = 7
        '
        'PageNameTextEdit
        '
        Me.PageNameTextEdit.Location = New System.Drawing.Point(154, 108)
        Me.PageNameTextEdit.Name = "PageNameTextEdit"
        Me.PageNameTextEdit.Properties.MaxLength = 50
        Me.PageNameTextEdit.Size = New System.Drawing.Size(616, 20)
        Me.PageNameTextEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem5.Text = "Nombre de la pestaña"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Especifique el nombre de la pestaña que se creara en la pantalla principal de clientes para poder editar la informacion de este book adicional."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.PageNameTextEdit.SuperTip = SuperToolTip3
        Me.PageNameTextEdit.TabIndex = 6
        '
        'FieldsLookUpEdit
        '
        Me.FieldsLookUpEdit.Location = New System.Drawing.Point(154, 84)
        Me.FieldsLookUpEdit.Name = "FieldsLookUpEdit"
        Me.FieldsLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FieldsLookUpEdit.Properties.NullText = "[Seleccione el campo a utilizar para guardar el id del cliente]"
        Me.FieldsLookUpEdit.Size = New System.Drawing.Size(616, 20)
        Me.FieldsLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem7.Text = "Campo Relacional"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique el nombre del campo que utilizara para relacionar este book con el book de clientes. Cada registro de esta book contendra el id del cliente al cual esta relacionado."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.FieldsLookUpEdit.SuperTip = SuperToolTip4
        Me.FieldsLookUpEdit.TabIndex = 5
        '
        'BookLookUpEdit
        '
        Me.BookLookUpEdit.Location = New System.Drawing.Point(154, 12)
        Me.BookLookUpEdit.Name = "BookLookUpEdit"
        Me.BookLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.BookLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookLookUpEdit.Properties.NullText = "[Seleccione el book a utilizar]"
        Me.BookLookUpEdit.Size = New System.Drawing.Size(616, 20)
        Me.BookLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem9.Text = "Book"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Book a utilizar para almacenar informacion adicional de datos para clientes."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.BookLookUpEdit.SuperTip = SuperToolTip5
        Me.BookLookUpEdit.TabIndex = 4
        '
        'CampoPadreRelacionalLookUpEdit
        '
        Me.CampoPadreRelacionalLookUpEdit.EditValue = ""
        Me.CampoPadreRelacionalLookUpEdit.Location = New System.Drawing.Point(154, 60)
        Me.CampoPadreRelacionalLookUpEdit.MenuManager = Me.RibbonControl
        Me.CampoPadreRelacionalLookUpEdit.Name = "CampoPadreRelacionalLookUpEdit"
        Me.CampoPadreRelacionalLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CampoPadreRelacionalLookUpEdit.Properties.NullText = "[Vacío]"
        Me.CampoPadreRelacionalLookUpEdit.Properties.PopupSizeable = True
        Me.CampoPadreRelacionalLookUpEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CampoPadreRelacionalLookUpEdit.Size = New System.Drawing.Size(616, 20)
        Me.CampoPadreRelacionalLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem11.Text = "Campo Padre Relacional"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifique el nombre del campo padre que se utilizará para relacionar con esta pestaña."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.CampoPadreRelacionalLookUpEdit.SuperTip = SuperToolTip6
        Me.CampoPadreRelacionalLookUpEdit.TabIndex = 11
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.BookLayoutControlItem, Me.FieldsLayoutControlItem, Me.PageNameLayoutControlItem, Me.PageDescriptionLayoutControlItem, Me.RelationTypeLayoutControlItem, Me.ViewLayoutControlItem, Me.OrderIndexLayoutControlItem, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 418)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'BookLayoutControlItem
        '
        Me.BookLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BookLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.BookLayoutControlItem.Control = Me.BookLookUpEdit
        Me.BookLayoutControlItem.CustomizationFormText = "Book:"
        Me.BookLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.BookLayoutControlItem.Name = "BookLayoutControlItem"
        Me.BookLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.BookLayoutControlItem.Text = "Book:"
        Me.BookLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'FieldsLayoutControlItem
        '
        Me.FieldsLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.FieldsLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.FieldsLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.FieldsLayoutControlItem.Control = Me.FieldsLookUpEdit
        Me.FieldsLayoutControlItem.CustomizationFormText = "Campo Relacional:"
        Me.FieldsLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.FieldsLayoutControlItem.Name = "FieldsLayoutControlItem"
        Me.FieldsLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.FieldsLayoutControlItem.Text = "Campo Relacional:"
        Me.FieldsLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'PageNameLayoutControlItem
        '
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.PageNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.PageNameLayoutControlItem.Control = Me.PageNameTextEdit
        Me.PageNameLayoutControlItem.CustomizationFormText = "Nombre de la pestaña:"
        Me.PageNameLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.PageNameLayoutControlItem.Name = "PageNameLayoutControlItem"
        Me.PageNameLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.PageNameLayoutControlItem.Text = "Nombre de la pestaña:"
        Me.PageNameLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'PageDescriptionLayoutControlItem
        '
        Me.PageDescriptionLayoutControlItem.Control = Me.PageDecriptionTextEdit
        Me.PageDescriptionLayoutControlItem.CustomizationFormText = "Descripcion de la pestaña:"
        Me.PageDescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.PageDescriptionLayoutControlItem.Name = "PageDescriptionLayoutControlItem"
        Me.PageDescriptionLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.PageDescriptionLayoutControlItem.Text = "Descripcion de la pestaña:"
        Me.PageDescriptionLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'RelationTypeLayoutControlItem
        '
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.RelationTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.RelationTypeLayoutControlItem.Control = Me.RelationTypeComboBoxEdit
        Me.RelationTypeLayoutControlItem.CustomizationFormText = "Tipo de Relacion:"
        Me.RelationTypeLayoutControlItem.Location = New System.Drawing.Point(0, 144)
        Me.RelationTypeLayoutControlItem.Name = "RelationTypeLayoutControlItem"
        Me.RelationTypeLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.RelationTypeLayoutControlItem.Text = "Tipo de Relacion:"
        Me.RelationTypeLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'ViewLayoutControlItem
        '
        Me.ViewLayoutControlItem.Control = Me.ViewLookUpEdit
        Me.ViewLayoutControlItem.CustomizationFormText = "Vista :"
        Me.ViewLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ViewLayoutControlItem.Name = "ViewLayoutControlItem"
        Me.ViewLayoutControlItem.Size = New System.Drawing.Size(762, 24)
        Me.ViewLayoutControlItem.Text = "Vista :"
        Me.ViewLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'OrderIndexLayoutControlItem
        '
        Me.OrderIndexLayoutControlItem.Control = Me.OrderIndexSpinEdit
        Me.OrderIndexLayoutControlItem.CustomizationFormText = "Orden:"
        Me.OrderIndexLayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.OrderIndexLayoutControlItem.Name = "OrderIndexLayoutControlItem"
        Me.OrderIndexLayoutControlItem.Size = New System.Drawing.Size(762, 230)
        Me.OrderIndexLayoutControlItem.Text = "Orden:"
        Me.OrderIndexLayoutControlItem.TextSize = New System.Drawing.Size(139, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.CampoPadreRelacionalLookUpEdit
        Me.LayoutControlItem1.CustomizationFormText = "CampoPadreRelacional:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(762, 24)
        Me.LayoutControlItem1.Text = "Campo Padre Relacional:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(139, 13)
        '
        'TabConfigurationRibbonPage
        '
        Me.TabConfigurationRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MainRibbonPageGroup})
        Me.TabConfigurationRibbonPage.Name = "TabConfigurationRibbonPage"
        Me.TabConfigurationRibbonPage.Text = "Configuración de Pestañas"
        '
        'MainRibbonPageGroup
        '
        Me.MainRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.MainRibbonPageGroup.Name = "MainRibbonPageGroup"
        Me.MainRibbonPageGroup.Text = "Principal"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 21
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem13.Text = "Guardar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Guarda la configuracion de la pestaña en la base de datos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip7
        '
        'xEBC840010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC840010"
        Me.Text = "CONFIGURACIÓN DE PESTAÑAS DE INTEGRADOR"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.OrderIndexSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageDecriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CampoPadreRelacionalLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderIndexLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ViewLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RelationTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents PageDecriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PageNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FieldsLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BookLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FieldsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PageNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PageDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RelationTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ViewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents TabConfigurationRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MainRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents OrderIndexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents OrderIndexLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CampoPadreRelacionalLookUpEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
End Namespace
