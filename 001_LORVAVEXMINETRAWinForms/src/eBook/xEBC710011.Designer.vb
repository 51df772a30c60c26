Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC710011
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
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC710011))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PropertiesLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.FieldPropertyGridControl = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.AllowExportExcelCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowPrintPreviewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ReportSourceLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.FieldPropertiesLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReportSourceLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OlapCubeXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.OLAPCubeXtraUserControl()
        Me.OlapCubsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PropertiesLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PropertiesLayoutControl.SuspendLayout()
        CType(Me.FieldPropertyGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportSourceLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldPropertiesLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportSourceLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.OlapCubsRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PropertiesLayoutControl)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.OlapCubeXtraUserControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(782, 417)
        Me.SplitContainerControl1.SplitterPosition = 279
        Me.SplitContainerControl1.TabIndex = 6
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PropertiesLayoutControl
        '
        Me.PropertiesLayoutControl.Controls.Add(Me.FieldPropertyGridControl)
        Me.PropertiesLayoutControl.Controls.Add(Me.AllowExportExcelCheckEdit)
        Me.PropertiesLayoutControl.Controls.Add(Me.AllowPrintPreviewCheckEdit)
        Me.PropertiesLayoutControl.Controls.Add(Me.ReportSourceLookUpEdit)
        Me.PropertiesLayoutControl.Controls.Add(Me.DescriptionTextEdit)
        Me.PropertiesLayoutControl.Controls.Add(Me.NameTextEdit)
        Me.PropertiesLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertiesLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.PropertiesLayoutControl.Name = "PropertiesLayoutControl"
        Me.PropertiesLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.PropertiesLayoutControl.Root = Me.LayoutControlGroup1
        Me.PropertiesLayoutControl.Size = New System.Drawing.Size(279, 417)
        Me.PropertiesLayoutControl.TabIndex = 0
        Me.PropertiesLayoutControl.Text = "LayoutControl1"
        '
        'FieldPropertyGridControl
        '
        Me.FieldPropertyGridControl.Location = New System.Drawing.Point(24, 204)
        Me.FieldPropertyGridControl.Name = "FieldPropertyGridControl"
        Me.FieldPropertyGridControl.Size = New System.Drawing.Size(231, 189)
        Me.FieldPropertyGridControl.TabIndex = 9
        '
        'AllowExportExcelCheckEdit
        '
        Me.AllowExportExcelCheckEdit.Location = New System.Drawing.Point(24, 138)
        Me.AllowExportExcelCheckEdit.Name = "AllowExportExcelCheckEdit"
        Me.AllowExportExcelCheckEdit.Properties.Caption = "Permitir exportar a Excel"
        Me.AllowExportExcelCheckEdit.Size = New System.Drawing.Size(231, 19)
        Me.AllowExportExcelCheckEdit.StyleController = Me.PropertiesLayoutControl
        ToolTipTitleItem1.Text = "Permitir exportar a excel"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica si se le permitira al usuario utilizar el boton de exportar los datos a ex" & _
    "cel."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AllowExportExcelCheckEdit.SuperTip = SuperToolTip1
        Me.AllowExportExcelCheckEdit.TabIndex = 8
        '
        'AllowPrintPreviewCheckEdit
        '
        Me.AllowPrintPreviewCheckEdit.Location = New System.Drawing.Point(24, 115)
        Me.AllowPrintPreviewCheckEdit.Name = "AllowPrintPreviewCheckEdit"
        Me.AllowPrintPreviewCheckEdit.Properties.Caption = "Permitir imprimir"
        Me.AllowPrintPreviewCheckEdit.Size = New System.Drawing.Size(231, 19)
        Me.AllowPrintPreviewCheckEdit.StyleController = Me.PropertiesLayoutControl
        ToolTipTitleItem13.Text = "Permitir vista previa"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Indica si se permitira que el usuario utilice el boton para ver la vista previa " & _
    "del grid."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.AllowPrintPreviewCheckEdit.SuperTip = SuperToolTip7
        Me.AllowPrintPreviewCheckEdit.TabIndex = 7
        '
        'ReportSourceLookUpEdit
        '
        Me.ReportSourceLookUpEdit.Location = New System.Drawing.Point(109, 91)
        Me.ReportSourceLookUpEdit.Name = "ReportSourceLookUpEdit"
        Me.ReportSourceLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReportSourceLookUpEdit.Properties.NullText = "[Selecciona un reporte]"
        Me.ReportSourceLookUpEdit.Size = New System.Drawing.Size(146, 20)
        Me.ReportSourceLookUpEdit.StyleController = Me.PropertiesLayoutControl
        ToolTipTitleItem3.Text = "Origen de datos"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Selecciona el origen de datos a utilizar en el cubo de datos. Los origenes de dat" & _
    "os disponibles son reportes que previamente ha configurado."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ReportSourceLookUpEdit.SuperTip = SuperToolTip2
        Me.ReportSourceLookUpEdit.TabIndex = 6
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(109, 67)
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.MaxLength = 200
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(146, 20)
        Me.DescriptionTextEdit.StyleController = Me.PropertiesLayoutControl
        ToolTipTitleItem5.Text = "Descripcion"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Escriba aqui la descripcion del cubo de datos."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DescriptionTextEdit.SuperTip = SuperToolTip3
        Me.DescriptionTextEdit.TabIndex = 5
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(109, 43)
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.NameTextEdit.Properties.MaxLength = 50
        Me.NameTextEdit.Size = New System.Drawing.Size(146, 20)
        Me.NameTextEdit.StyleController = Me.PropertiesLayoutControl
        ToolTipTitleItem9.Text = "Nombre"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica el nombre del cubo de datos."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem4)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.NameTextEdit.SuperTip = SuperToolTip5
        Me.NameTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(279, 417)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Propiedades de columnas"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.FieldPropertiesLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 161)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(259, 236)
        Me.LayoutControlGroup2.Text = "Propiedades de columnas"
        '
        'FieldPropertiesLayoutControlItem
        '
        Me.FieldPropertiesLayoutControlItem.Control = Me.FieldPropertyGridControl
        Me.FieldPropertiesLayoutControlItem.CustomizationFormText = "FieldPropertiesLayoutControlItem"
        Me.FieldPropertiesLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.FieldPropertiesLayoutControlItem.Name = "FieldPropertiesLayoutControlItem"
        Me.FieldPropertiesLayoutControlItem.Size = New System.Drawing.Size(235, 193)
        Me.FieldPropertiesLayoutControlItem.Text = "FieldPropertiesLayoutControlItem"
        Me.FieldPropertiesLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.FieldPropertiesLayoutControlItem.TextToControlDistance = 0
        Me.FieldPropertiesLayoutControlItem.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Configuración general"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.NameLayoutControlItem, Me.DescriptionLayoutControlItem, Me.ReportSourceLayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(259, 161)
        Me.LayoutControlGroup3.Text = "Configuración general"
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.Control = Me.NameTextEdit
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(235, 24)
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(81, 13)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionTextEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripcion:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(235, 24)
        Me.DescriptionLayoutControlItem.Text = "Descripcion:"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(81, 13)
        '
        'ReportSourceLayoutControlItem
        '
        Me.ReportSourceLayoutControlItem.Control = Me.ReportSourceLookUpEdit
        Me.ReportSourceLayoutControlItem.CustomizationFormText = "Origen de datos:"
        Me.ReportSourceLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.ReportSourceLayoutControlItem.Name = "ReportSourceLayoutControlItem"
        Me.ReportSourceLayoutControlItem.Size = New System.Drawing.Size(235, 24)
        Me.ReportSourceLayoutControlItem.Text = "Origen de datos:"
        Me.ReportSourceLayoutControlItem.TextSize = New System.Drawing.Size(81, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.AllowPrintPreviewCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(235, 23)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.AllowExportExcelCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 95)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(235, 23)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'OlapCubeXtraUserControl1
        '
        Me.OlapCubeXtraUserControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OlapCubeXtraUserControl1.Location = New System.Drawing.Point(9, 9)
        Me.OlapCubeXtraUserControl1.Name = "OlapCubeXtraUserControl1"
        Me.OlapCubeXtraUserControl1.Size = New System.Drawing.Size(455, 355)
        Me.OlapCubeXtraUserControl1.TabIndex = 0
        '
        'OlapCubsRibbonPage
        '
        Me.OlapCubsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup})
        Me.OlapCubsRibbonPage.Name = "OlapCubsRibbonPage"
        Me.OlapCubsRibbonPage.Text = "Cubos de Datos"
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
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem11.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guarda la configuración actual en la base de datos."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem5)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip6
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        '
        'xEBC710011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBC710011"
        Me.Text = "CONFIGURACIÓN DE CUBOS DE DATOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PropertiesLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PropertiesLayoutControl.ResumeLayout(False)
        CType(Me.FieldPropertyGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportSourceLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldPropertiesLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportSourceLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents PropertiesLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents FieldPropertyGridControl As DevExpress.XtraVerticalGrid.PropertyGridControl
    Friend WithEvents AllowExportExcelCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowPrintPreviewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ReportSourceLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FieldPropertiesLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReportSourceLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OlapCubeXtraUserControl1 As OLAPCubeXtraUserControl
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OlapCubsRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection

End Class
End Namespace
