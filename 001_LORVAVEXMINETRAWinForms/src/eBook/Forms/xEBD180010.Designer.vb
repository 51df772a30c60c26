Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD180010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD180010))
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
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.CtaComplementariaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CtaBeneficiarioTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.BancoSATTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CodigoSATTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelNivelCuenta = New System.Windows.Forms.Label()
        Me.LabelTipoCuenta = New System.Windows.Forms.Label()
        Me.CuentaAgrupaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelCategoriaCuenta = New System.Windows.Forms.Label()
        Me.CategoriaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NaturalezaComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CuentaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NivelTextEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TipoTextEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.EsDolaresTextEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TipoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CategoriaLayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CategoriaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CuentaAgrupaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CodigoSATLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BancoSATLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CtaBeneficiarioLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CtaComplementariaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EsDolaresLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CategoriaLayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.CtaComplementariaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtaBeneficiarioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BancoSATTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodigoSATTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CuentaAgrupaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoriaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NaturalezaComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescripcionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CuentaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NivelTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EsDolaresTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoriaLayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoriaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CuentaAgrupaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodigoSATLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BancoSATLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtaBeneficiarioLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtaComplementariaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EsDolaresLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoriaLayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(538, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(538, 271)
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
        Me.RibbonPage1.Text = "Catálogo de Cuentas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.CtaComplementariaTextEdit)
        Me.LayoutControl1.Controls.Add(Me.CtaBeneficiarioTextEdit)
        Me.LayoutControl1.Controls.Add(Me.BancoSATTextEdit)
        Me.LayoutControl1.Controls.Add(Me.CodigoSATTextEdit)
        Me.LayoutControl1.Controls.Add(Me.LabelNivelCuenta)
        Me.LayoutControl1.Controls.Add(Me.LabelTipoCuenta)
        Me.LayoutControl1.Controls.Add(Me.CuentaAgrupaTextEdit)
        Me.LayoutControl1.Controls.Add(Me.LabelCategoriaCuenta)
        Me.LayoutControl1.Controls.Add(Me.CategoriaTextEdit)
        Me.LayoutControl1.Controls.Add(Me.NaturalezaComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.DescripcionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.CuentaTextEdit)
        Me.LayoutControl1.Controls.Add(Me.NivelTextEdit)
        Me.LayoutControl1.Controls.Add(Me.TipoTextEdit)
        Me.LayoutControl1.Controls.Add(Me.EsDolaresTextEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(538, 271)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'CtaComplementariaTextEdit
        '
        Me.CtaComplementariaTextEdit.Location = New System.Drawing.Point(133, 204)
        Me.CtaComplementariaTextEdit.MenuManager = Me.RibbonControl
        Me.CtaComplementariaTextEdit.Name = "CtaComplementariaTextEdit"
        Me.CtaComplementariaTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.CtaComplementariaTextEdit.StyleController = Me.LayoutControl1
        Me.CtaComplementariaTextEdit.TabIndex = 31
        '
        'CtaBeneficiarioTextEdit
        '
        Me.CtaBeneficiarioTextEdit.Location = New System.Drawing.Point(133, 180)
        Me.CtaBeneficiarioTextEdit.MenuManager = Me.RibbonControl
        Me.CtaBeneficiarioTextEdit.Name = "CtaBeneficiarioTextEdit"
        Me.CtaBeneficiarioTextEdit.Properties.MaxLength = 50
        Me.CtaBeneficiarioTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.CtaBeneficiarioTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "CtaBeneficiario"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica la cuenta bancaria del beneficiario de una cuenta de banco. Puede ser 10, " & _
            "11, 16 o 18 digitos."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.CtaBeneficiarioTextEdit.SuperTip = SuperToolTip1
        Me.CtaBeneficiarioTextEdit.TabIndex = 26
        '
        'BancoSATTextEdit
        '
        Me.BancoSATTextEdit.Location = New System.Drawing.Point(440, 156)
        Me.BancoSATTextEdit.MenuManager = Me.RibbonControl
        Me.BancoSATTextEdit.Name = "BancoSATTextEdit"
        Me.BancoSATTextEdit.Size = New System.Drawing.Size(69, 20)
        Me.BancoSATTextEdit.StyleController = Me.LayoutControl1
        Me.BancoSATTextEdit.TabIndex = 25
        '
        'CodigoSATTextEdit
        '
        Me.CodigoSATTextEdit.Location = New System.Drawing.Point(133, 156)
        Me.CodigoSATTextEdit.MaximumSize = New System.Drawing.Size(198, 20)
        Me.CodigoSATTextEdit.MenuManager = Me.RibbonControl
        Me.CodigoSATTextEdit.Name = "CodigoSATTextEdit"
        Me.CodigoSATTextEdit.Size = New System.Drawing.Size(182, 20)
        Me.CodigoSATTextEdit.StyleController = Me.LayoutControl1
        Me.CodigoSATTextEdit.TabIndex = 24
        '
        'LabelNivelCuenta
        '
        Me.LabelNivelCuenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelNivelCuenta.Location = New System.Drawing.Point(187, 84)
        Me.LabelNivelCuenta.Name = "LabelNivelCuenta"
        Me.LabelNivelCuenta.Size = New System.Drawing.Size(322, 20)
        Me.LabelNivelCuenta.TabIndex = 23
        Me.LabelNivelCuenta.Text = "<Solo Nivel del 1 al 8>"
        '
        'LabelTipoCuenta
        '
        Me.LabelTipoCuenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelTipoCuenta.Location = New System.Drawing.Point(339, 60)
        Me.LabelTipoCuenta.Name = "LabelTipoCuenta"
        Me.LabelTipoCuenta.Size = New System.Drawing.Size(170, 20)
        Me.LabelTipoCuenta.TabIndex = 22
        Me.LabelTipoCuenta.Text = "<Activo, Pasivo, Capital, Ingresos, Costos, Gastos>"
        '
        'CuentaAgrupaTextEdit
        '
        Me.CuentaAgrupaTextEdit.Location = New System.Drawing.Point(133, 132)
        Me.CuentaAgrupaTextEdit.MaximumSize = New System.Drawing.Size(198, 20)
        Me.CuentaAgrupaTextEdit.MenuManager = Me.RibbonControl
        Me.CuentaAgrupaTextEdit.Name = "CuentaAgrupaTextEdit"
        Me.CuentaAgrupaTextEdit.Size = New System.Drawing.Size(198, 20)
        Me.CuentaAgrupaTextEdit.StyleController = Me.LayoutControl1
        Me.CuentaAgrupaTextEdit.TabIndex = 21
        '
        'LabelCategoriaCuenta
        '
        Me.LabelCategoriaCuenta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelCategoriaCuenta.Location = New System.Drawing.Point(266, 108)
        Me.LabelCategoriaCuenta.Name = "LabelCategoriaCuenta"
        Me.LabelCategoriaCuenta.Size = New System.Drawing.Size(243, 20)
        Me.LabelCategoriaCuenta.TabIndex = 20
        Me.LabelCategoriaCuenta.Text = "<N> Normal   <B> Banco   <C> Colectiva"
        '
        'CategoriaTextEdit
        '
        Me.CategoriaTextEdit.Location = New System.Drawing.Point(133, 108)
        Me.CategoriaTextEdit.Name = "CategoriaTextEdit"
        Me.CategoriaTextEdit.Properties.MaxLength = 1
        Me.CategoriaTextEdit.Size = New System.Drawing.Size(129, 20)
        Me.CategoriaTextEdit.StyleController = Me.LayoutControl1
        Me.CategoriaTextEdit.TabIndex = 18
        '
        'NaturalezaComboBoxEdit
        '
        Me.NaturalezaComboBoxEdit.Location = New System.Drawing.Point(133, 261)
        Me.NaturalezaComboBoxEdit.MaximumSize = New System.Drawing.Size(100, 20)
        Me.NaturalezaComboBoxEdit.Name = "NaturalezaComboBoxEdit"
        Me.NaturalezaComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Default])})
        Me.NaturalezaComboBoxEdit.Size = New System.Drawing.Size(100, 20)
        Me.NaturalezaComboBoxEdit.StyleController = Me.LayoutControl1
        Me.NaturalezaComboBoxEdit.TabIndex = 8
        '
        'DescripcionTextEdit
        '
        Me.DescripcionTextEdit.Location = New System.Drawing.Point(133, 36)
        Me.DescripcionTextEdit.MaximumSize = New System.Drawing.Size(400, 0)
        Me.DescripcionTextEdit.Name = "DescripcionTextEdit"
        Me.DescripcionTextEdit.Properties.MaxLength = 100
        Me.DescripcionTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.DescripcionTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Text = "Descripción de la Cuenta Contable"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Descripción o nombre de la Cuenta Contable."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.DescripcionTextEdit.SuperTip = SuperToolTip2
        Me.DescripcionTextEdit.TabIndex = 5
        '
        'CuentaTextEdit
        '
        Me.CuentaTextEdit.Location = New System.Drawing.Point(133, 12)
        Me.CuentaTextEdit.MaximumSize = New System.Drawing.Size(198, 20)
        Me.CuentaTextEdit.Name = "CuentaTextEdit"
        CType(Me.CuentaTextEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AllowFocused = False
        Me.CuentaTextEdit.Properties.Mask.BeepOnError = True
        Me.CuentaTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Simple
        Me.CuentaTextEdit.Properties.Mask.SaveLiteral = False
        Me.CuentaTextEdit.Size = New System.Drawing.Size(198, 20)
        Me.CuentaTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Cuenta Contable"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Introducir el número de la cuenta contable. El numero de cuenta contable deb ser " & _
            "de siete digitos."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.CuentaTextEdit.SuperTip = SuperToolTip3
        Me.CuentaTextEdit.TabIndex = 4
        '
        'NivelTextEdit
        '
        Me.NivelTextEdit.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NivelTextEdit.Location = New System.Drawing.Point(133, 84)
        Me.NivelTextEdit.MaximumSize = New System.Drawing.Size(50, 20)
        Me.NivelTextEdit.Name = "NivelTextEdit"
        Me.NivelTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NivelTextEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.NivelTextEdit.Properties.Mask.EditMask = "d"
        Me.NivelTextEdit.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NivelTextEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NivelTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.NivelTextEdit.StyleController = Me.LayoutControl1
        Me.NivelTextEdit.TabIndex = 7
        '
        'TipoTextEdit
        '
        Me.TipoTextEdit.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TipoTextEdit.Location = New System.Drawing.Point(133, 60)
        Me.TipoTextEdit.Name = "TipoTextEdit"
        Me.TipoTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TipoTextEdit.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.TipoTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.TipoTextEdit.Properties.MaxValue = New Decimal(New Integer() {8, 0, 0, 0})
        Me.TipoTextEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TipoTextEdit.Size = New System.Drawing.Size(202, 20)
        Me.TipoTextEdit.StyleController = Me.LayoutControl1
        Me.TipoTextEdit.TabIndex = 6
        '
        'EsDolaresTextEdit
        '
        Me.EsDolaresTextEdit.EditValue = Nothing
        Me.EsDolaresTextEdit.Location = New System.Drawing.Point(12, 228)
        Me.EsDolaresTextEdit.MenuManager = Me.RibbonControl
        Me.EsDolaresTextEdit.Name = "EsDolaresTextEdit"
        Me.EsDolaresTextEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.[Default]
        Me.EsDolaresTextEdit.Properties.Caption = "Es Dólares"
        Me.EsDolaresTextEdit.Size = New System.Drawing.Size(497, 19)
        Me.EsDolaresTextEdit.StyleController = Me.LayoutControl1
        Me.EsDolaresTextEdit.TabIndex = 33
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.TipoLayoutControlItem, Me.CategoriaLayoutControlItem9, Me.CategoriaLayoutControlItem, Me.CuentaAgrupaLayoutControlItem, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem7, Me.CodigoSATLayoutControlItem, Me.LayoutControlItem5, Me.EmptySpaceItem3, Me.BancoSATLayoutControlItem, Me.CtaBeneficiarioLayoutControlItem, Me.CtaComplementariaLayoutControlItem, Me.EsDolaresLayoutControlItem})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 2
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(521, 293)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.CuentaTextEdit
        Me.LayoutControlItem1.CustomizationFormText = "Cuenta: "
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(501, 24)
        Me.LayoutControlItem1.Text = "Cuenta: "
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.Control = Me.DescripcionTextEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(501, 24)
        Me.LayoutControlItem2.Text = "Descripción"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(119, 13)
        '
        'TipoLayoutControlItem
        '
        Me.TipoLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TipoLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.TipoLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.TipoLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.TipoLayoutControlItem.Control = Me.TipoTextEdit
        Me.TipoLayoutControlItem.CustomizationFormText = "Tipo "
        Me.TipoLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.TipoLayoutControlItem.Name = "TipoLayoutControlItem"
        Me.TipoLayoutControlItem.Size = New System.Drawing.Size(327, 24)
        Me.TipoLayoutControlItem.Text = "Tipo "
        Me.TipoLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        '
        'CategoriaLayoutControlItem9
        '
        Me.CategoriaLayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoriaLayoutControlItem9.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CategoriaLayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.CategoriaLayoutControlItem9.AppearanceItemCaption.Options.UseForeColor = True
        Me.CategoriaLayoutControlItem9.Control = Me.CategoriaTextEdit
        Me.CategoriaLayoutControlItem9.CustomizationFormText = "Categoria"
        Me.CategoriaLayoutControlItem9.Location = New System.Drawing.Point(0, 96)
        Me.CategoriaLayoutControlItem9.Name = "CategoriaLayoutControlItem9"
        Me.CategoriaLayoutControlItem9.Size = New System.Drawing.Size(254, 24)
        Me.CategoriaLayoutControlItem9.Text = "Categoría"
        Me.CategoriaLayoutControlItem9.TextSize = New System.Drawing.Size(119, 13)
        '
        'CategoriaLayoutControlItem
        '
        Me.CategoriaLayoutControlItem.Control = Me.LabelCategoriaCuenta
        Me.CategoriaLayoutControlItem.CustomizationFormText = "LayoutControlItem3"
        Me.CategoriaLayoutControlItem.Location = New System.Drawing.Point(254, 96)
        Me.CategoriaLayoutControlItem.Name = "LayoutControlItem3"
        Me.CategoriaLayoutControlItem.Size = New System.Drawing.Size(247, 24)
        Me.CategoriaLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.CategoriaLayoutControlItem.TextVisible = False
        '
        'CuentaAgrupaLayoutControlItem
        '
        Me.CuentaAgrupaLayoutControlItem.Control = Me.CuentaAgrupaTextEdit
        Me.CuentaAgrupaLayoutControlItem.CustomizationFormText = "Cuenta Agrupa :"
        Me.CuentaAgrupaLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.CuentaAgrupaLayoutControlItem.Name = "CuentaAgrupaLayoutControlItem"
        Me.CuentaAgrupaLayoutControlItem.Size = New System.Drawing.Size(501, 24)
        Me.CuentaAgrupaLayoutControlItem.Text = "Cuenta Agrupa :"
        Me.CuentaAgrupaLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem4.Control = Me.NivelTextEdit
        Me.LayoutControlItem4.CustomizationFormText = "Nivel"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(175, 24)
        Me.LayoutControlItem4.Text = "Nivel"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LabelTipoCuenta
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(327, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(174, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.LabelNivelCuenta
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(175, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(326, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'CodigoSATLayoutControlItem
        '
        Me.CodigoSATLayoutControlItem.Control = Me.CodigoSATTextEdit
        Me.CodigoSATLayoutControlItem.CustomizationFormText = "ContaNET Código SAT :"
        Me.CodigoSATLayoutControlItem.Location = New System.Drawing.Point(0, 144)
        Me.CodigoSATLayoutControlItem.Name = "CodigoSATLayoutControlItem"
        Me.CodigoSATLayoutControlItem.Size = New System.Drawing.Size(307, 24)
        Me.CodigoSATLayoutControlItem.Text = "ContaNET Código SAT :"
        Me.CodigoSATLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.NaturalezaComboBoxEdit
        Me.LayoutControlItem5.CustomizationFormText = "Naturaleza"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 249)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(501, 24)
        Me.LayoutControlItem5.Text = "Naturaleza [NO]"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(119, 13)
        Me.LayoutControlItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 239)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(501, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'BancoSATLayoutControlItem
        '
        Me.BancoSATLayoutControlItem.Control = Me.BancoSATTextEdit
        Me.BancoSATLayoutControlItem.CustomizationFormText = "Banco SAT:"
        Me.BancoSATLayoutControlItem.Location = New System.Drawing.Point(307, 144)
        Me.BancoSATLayoutControlItem.Name = "BancoSATLayoutControlItem"
        Me.BancoSATLayoutControlItem.Size = New System.Drawing.Size(194, 24)
        Me.BancoSATLayoutControlItem.Text = "Banco SAT:"
        Me.BancoSATLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        '
        'CtaBeneficiarioLayoutControlItem
        '
        Me.CtaBeneficiarioLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CtaBeneficiarioLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CtaBeneficiarioLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CtaBeneficiarioLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CtaBeneficiarioLayoutControlItem.Control = Me.CtaBeneficiarioTextEdit
        Me.CtaBeneficiarioLayoutControlItem.CustomizationFormText = "Cuenta Beneficiario:"
        Me.CtaBeneficiarioLayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.CtaBeneficiarioLayoutControlItem.Name = "CtaBeneficiarioLayoutControlItem"
        Me.CtaBeneficiarioLayoutControlItem.Size = New System.Drawing.Size(501, 24)
        Me.CtaBeneficiarioLayoutControlItem.Text = "Cuenta Beneficiario:"
        Me.CtaBeneficiarioLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        Me.CtaBeneficiarioLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'CtaComplementariaLayoutControlItem
        '
        Me.CtaComplementariaLayoutControlItem.Control = Me.CtaComplementariaTextEdit
        Me.CtaComplementariaLayoutControlItem.CustomizationFormText = "Cuenta Complementaria:"
        Me.CtaComplementariaLayoutControlItem.Location = New System.Drawing.Point(0, 192)
        Me.CtaComplementariaLayoutControlItem.Name = "CtaComplementariaLayoutControlItem"
        Me.CtaComplementariaLayoutControlItem.Size = New System.Drawing.Size(501, 24)
        Me.CtaComplementariaLayoutControlItem.Text = "Cuenta Complementaria:"
        Me.CtaComplementariaLayoutControlItem.TextSize = New System.Drawing.Size(119, 13)
        '
        'EsDolaresLayoutControlItem
        '
        Me.EsDolaresLayoutControlItem.Control = Me.EsDolaresTextEdit
        Me.EsDolaresLayoutControlItem.CustomizationFormText = "LayoutControlItem8"
        Me.EsDolaresLayoutControlItem.Location = New System.Drawing.Point(0, 216)
        Me.EsDolaresLayoutControlItem.Name = "EsDolaresLayoutControlItem"
        Me.EsDolaresLayoutControlItem.Size = New System.Drawing.Size(501, 23)
        Me.EsDolaresLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.EsDolaresLayoutControlItem.TextVisible = False
        '
        'CategoriaLayoutControlItem3
        '
        Me.CategoriaLayoutControlItem3.Control = Me.LabelCategoriaCuenta
        Me.CategoriaLayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.CategoriaLayoutControlItem3.Location = New System.Drawing.Point(121, 96)
        Me.CategoriaLayoutControlItem3.Name = "LayoutControlItem3"
        Me.CategoriaLayoutControlItem3.Size = New System.Drawing.Size(370, 24)
        Me.CategoriaLayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.CategoriaLayoutControlItem3.TextVisible = False
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://www.tools.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'xEBD180010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 432)
        Me.Name = "xEBD180010"
        Me.Text = "Catálogo de Cuentas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.CtaComplementariaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtaBeneficiarioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BancoSATTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodigoSATTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CuentaAgrupaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoriaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NaturalezaComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescripcionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CuentaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NivelTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EsDolaresTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoriaLayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoriaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CuentaAgrupaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodigoSATLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BancoSATLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtaBeneficiarioLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtaComplementariaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EsDolaresLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoriaLayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CategoriaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NaturalezaComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DescripcionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CuentaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CategoriaLayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TipoLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents NivelTextEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TipoTextEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelCategoriaCuenta As System.Windows.Forms.Label
    Friend WithEvents CategoriaLayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CategoriaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CuentaAgrupaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CuentaAgrupaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelNivelCuenta As System.Windows.Forms.Label
    Friend WithEvents LabelTipoCuenta As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CodigoSATTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodigoSATLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BancoSATTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BancoSATLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CtaBeneficiarioTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CtaBeneficiarioLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents CtaComplementariaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CtaComplementariaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EsDolaresTextEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EsDolaresLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
End Namespace
