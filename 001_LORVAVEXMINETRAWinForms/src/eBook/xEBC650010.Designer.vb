Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC650010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC650010))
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
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.TreeStructWizardControl = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.SelectBookWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.BookLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.BookCaregoryComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.BookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.FieldSelectionWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.UnselectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SelectedFieldsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.BookFieldsGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.SelectOptionsWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.AccountCaracterNumberSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.AllowDeleteCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.CodeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TitleTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.AllowExportExcelCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowNewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowPrintPreviewCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowEditCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.AllowMoveCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TitleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.CodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AccountCaracterNumberLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ConfigurationWizardPage = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.CategoryCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.TreeCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeStructWizardControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TreeStructWizardControl.SuspendLayout()
        Me.SelectBookWizardPage.SuspendLayout()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookCaregoryComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FieldSelectionWizardPage.SuspendLayout()
        CType(Me.SelectedFieldsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookFieldsGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelectOptionsWizardPage.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.AccountCaracterNumberSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AllowMoveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountCaracterNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigurationWizardPage.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.CategoryCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(786, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TreeStructWizardControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(786, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'TreeStructWizardControl
        '
        Me.TreeStructWizardControl.Controls.Add(Me.WelcomeWizardPage)
        Me.TreeStructWizardControl.Controls.Add(Me.SelectBookWizardPage)
        Me.TreeStructWizardControl.Controls.Add(Me.CompletionWizardPage1)
        Me.TreeStructWizardControl.Controls.Add(Me.FieldSelectionWizardPage)
        Me.TreeStructWizardControl.Controls.Add(Me.SelectOptionsWizardPage)
        Me.TreeStructWizardControl.Controls.Add(Me.ConfigurationWizardPage)
        Me.TreeStructWizardControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeStructWizardControl.FinishText = "&Finalizar"
        Me.TreeStructWizardControl.HeaderImage = My.Resources.Resources.LogoMinetra2
        Me.TreeStructWizardControl.HelpText = "&Ayuda"
        Me.TreeStructWizardControl.Image = My.Resources.Resources.LogoMinetra
        Me.TreeStructWizardControl.ImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TreeStructWizardControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeStructWizardControl.Name = "TreeStructWizardControl"
        Me.TreeStructWizardControl.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage, Me.ConfigurationWizardPage, Me.SelectBookWizardPage, Me.FieldSelectionWizardPage, Me.SelectOptionsWizardPage, Me.CompletionWizardPage1})
        Me.TreeStructWizardControl.PreviousText = "< &Regresar"
        Me.TreeStructWizardControl.ShowHeaderImage = True
        Me.TreeStructWizardControl.Size = New System.Drawing.Size(786, 499)
        Me.TreeStructWizardControl.TitleImage = My.Resources.Resources.LogoMinetra21
        '
        'WelcomeWizardPage
        '
        Me.WelcomeWizardPage.IntroductionText = "El siguiente asistente le ayudara a crear una estructura tipo arbol para los regi" &
    "stros de un book, esto con el objetivo de que usted pueda crear una vista jerarq" &
    "uizada de los registros de un book."
        Me.WelcomeWizardPage.Name = "WelcomeWizardPage"
        Me.WelcomeWizardPage.ProceedText = "Para continuar, presione el boton ""Siguiente"""
        Me.WelcomeWizardPage.Size = New System.Drawing.Size(569, 366)
        Me.WelcomeWizardPage.Text = "Bienvenido al Asistente"
        '
        'SelectBookWizardPage
        '
        Me.SelectBookWizardPage.Controls.Add(Me.GeneralLayoutControl)
        Me.SelectBookWizardPage.DescriptionText = "Seleccione el book en el cual desea crear la estructura jerarquica."
        Me.SelectBookWizardPage.Name = "SelectBookWizardPage"
        Me.SelectBookWizardPage.Size = New System.Drawing.Size(754, 354)
        Me.SelectBookWizardPage.Text = "Seleccione el book"
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Controls.Add(Me.BookLookUpEdit)
        Me.GeneralLayoutControl.Controls.Add(Me.BookCaregoryComboBoxEdit)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(616, 196, 250, 350)
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.LayoutControlGroup1
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(754, 354)
        Me.GeneralLayoutControl.TabIndex = 0
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'BookLookUpEdit
        '
        Me.BookLookUpEdit.Location = New System.Drawing.Point(366, 70)
        Me.BookLookUpEdit.Name = "BookLookUpEdit"
        Me.BookLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_bloq", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nom_largo", "Nombre"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("des_bloq", "Descripcion")})
        Me.BookLookUpEdit.Properties.NullText = "[Seleccione el book a utilizar]"
        Me.BookLookUpEdit.Size = New System.Drawing.Size(255, 20)
        Me.BookLookUpEdit.StyleController = Me.GeneralLayoutControl
        ToolTipTitleItem1.Text = "Book a seleccionar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Seleccione el book con el cual desea realizar la vista jerarquica tipo organigram" &
    "a."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Sistemas Ejemplo"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.BookLookUpEdit.SuperTip = SuperToolTip1
        Me.BookLookUpEdit.TabIndex = 4
        '
        'BookCaregoryComboBoxEdit
        '
        Me.BookCaregoryComboBoxEdit.Location = New System.Drawing.Point(366, 29)
        Me.BookCaregoryComboBoxEdit.MenuManager = Me.RibbonControl
        Me.BookCaregoryComboBoxEdit.Name = "BookCaregoryComboBoxEdit"
        Me.BookCaregoryComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BookCaregoryComboBoxEdit.Properties.Items.AddRange(New Object() {"Si", "No"})
        Me.BookCaregoryComboBoxEdit.Size = New System.Drawing.Size(255, 20)
        Me.BookCaregoryComboBoxEdit.StyleController = Me.GeneralLayoutControl
        Me.BookCaregoryComboBoxEdit.TabIndex = 6
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.BookLayoutControlItem, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem1, Me.LayoutControlItem7, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem11, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(754, 354)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'BookLayoutControlItem
        '
        Me.BookLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BookLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.BookLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.BookLayoutControlItem.Control = Me.BookLookUpEdit
        Me.BookLayoutControlItem.CustomizationFormText = "Book a utilizar:"
        Me.BookLayoutControlItem.Location = New System.Drawing.Point(133, 58)
        Me.BookLayoutControlItem.Name = "BookLayoutControlItem"
        Me.BookLayoutControlItem.Size = New System.Drawing.Size(480, 24)
        Me.BookLayoutControlItem.Text = "Book a utilizar:"
        Me.BookLayoutControlItem.TextSize = New System.Drawing.Size(217, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 82)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(722, 252)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(613, 17)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(109, 24)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 17)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(133, 24)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem7.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem7.Control = Me.BookCaregoryComboBoxEdit
        Me.LayoutControlItem7.CustomizationFormText = "¿Desea utilizar un Book de categorias?"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(133, 17)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(480, 24)
        Me.LayoutControlItem7.Text = "¿Desea utilizar un Book de categorias?"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(217, 13)
        Me.LayoutControlItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(722, 17)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(133, 41)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(589, 17)
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(0, 41)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(133, 17)
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 58)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(133, 24)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(722, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(12, 334)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(613, 58)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(109, 24)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.FinishText = "Usted ha terminado este asistente de forma correcta."
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.ProceedText = "Para cerrar este asistente, haga click en el boton finalizar."
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(569, 366)
        Me.CompletionWizardPage1.Text = "Completando el Asistente"
        '
        'FieldSelectionWizardPage
        '
        Me.FieldSelectionWizardPage.Controls.Add(Me.UnselectSimpleButton)
        Me.FieldSelectionWizardPage.Controls.Add(Me.SelectSimpleButton)
        Me.FieldSelectionWizardPage.Controls.Add(Me.SelectedFieldsGroupControl)
        Me.FieldSelectionWizardPage.Controls.Add(Me.BookFieldsGroupControl)
        Me.FieldSelectionWizardPage.DescriptionText = "Seleccione los campos que desea incluir en la vista del organigrama."
        Me.FieldSelectionWizardPage.Name = "FieldSelectionWizardPage"
        Me.FieldSelectionWizardPage.Size = New System.Drawing.Size(754, 354)
        Me.FieldSelectionWizardPage.Text = "Seleccione los campos del organigrama"
        '
        'UnselectSimpleButton
        '
        Me.UnselectSimpleButton.Image = CType(resources.GetObject("UnselectSimpleButton.Image"), System.Drawing.Image)
        Me.UnselectSimpleButton.Location = New System.Drawing.Point(340, 136)
        Me.UnselectSimpleButton.Name = "UnselectSimpleButton"
        Me.UnselectSimpleButton.Size = New System.Drawing.Size(31, 31)
        ToolTipTitleItem3.Text = "Quitar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Quita un campo previamente seleccionado de la vista jerarquica."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Sistemas Ejemplo"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.UnselectSimpleButton.SuperTip = SuperToolTip2
        Me.UnselectSimpleButton.TabIndex = 2
        '
        'SelectSimpleButton
        '
        Me.SelectSimpleButton.Image = CType(resources.GetObject("SelectSimpleButton.Image"), System.Drawing.Image)
        Me.SelectSimpleButton.Location = New System.Drawing.Point(340, 97)
        Me.SelectSimpleButton.Name = "SelectSimpleButton"
        Me.SelectSimpleButton.Size = New System.Drawing.Size(31, 33)
        ToolTipTitleItem5.Text = "Agregar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Agrega un campo a la vista jerarquica de los campos disponibles en el book."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Sistemas Ejemplo"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SelectSimpleButton.SuperTip = SuperToolTip3
        Me.SelectSimpleButton.TabIndex = 0
        '
        'SelectedFieldsGroupControl
        '
        Me.SelectedFieldsGroupControl.Location = New System.Drawing.Point(409, 31)
        Me.SelectedFieldsGroupControl.Name = "SelectedFieldsGroupControl"
        Me.SelectedFieldsGroupControl.Size = New System.Drawing.Size(268, 217)
        Me.SelectedFieldsGroupControl.TabIndex = 1
        Me.SelectedFieldsGroupControl.Text = "Campos seleccionados para el organigrama"
        '
        'BookFieldsGroupControl
        '
        Me.BookFieldsGroupControl.Location = New System.Drawing.Point(30, 31)
        Me.BookFieldsGroupControl.Name = "BookFieldsGroupControl"
        Me.BookFieldsGroupControl.Size = New System.Drawing.Size(268, 217)
        Me.BookFieldsGroupControl.TabIndex = 0
        Me.BookFieldsGroupControl.Text = "Campos del book"
        '
        'SelectOptionsWizardPage
        '
        Me.SelectOptionsWizardPage.Controls.Add(Me.LayoutControl1)
        Me.SelectOptionsWizardPage.DescriptionText = "Selecciona los opciones deseadas para el organigrama."
        Me.SelectOptionsWizardPage.Name = "SelectOptionsWizardPage"
        Me.SelectOptionsWizardPage.Size = New System.Drawing.Size(754, 354)
        Me.SelectOptionsWizardPage.Text = "Selecciona las opciones"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.AccountCaracterNumberSpinEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowDeleteCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.CodeTextEdit)
        Me.LayoutControl1.Controls.Add(Me.TitleTextEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowExportExcelCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowNewCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowPrintPreviewCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowEditCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.AllowMoveCheckEdit)
        Me.LayoutControl1.Location = New System.Drawing.Point(29, 26)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(281, 246)
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'AccountCaracterNumberSpinEdit
        '
        Me.AccountCaracterNumberSpinEdit.EditValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Location = New System.Drawing.Point(154, 60)
        Me.AccountCaracterNumberSpinEdit.MenuManager = Me.RibbonControl
        Me.AccountCaracterNumberSpinEdit.Name = "AccountCaracterNumberSpinEdit"
        Me.AccountCaracterNumberSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.AccountCaracterNumberSpinEdit.Properties.IsFloatValue = False
        Me.AccountCaracterNumberSpinEdit.Properties.Mask.EditMask = "N00"
        Me.AccountCaracterNumberSpinEdit.Properties.MaxValue = New Decimal(New Integer() {20, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AccountCaracterNumberSpinEdit.Size = New System.Drawing.Size(115, 20)
        Me.AccountCaracterNumberSpinEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Digitos Cuenta Contable"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Indica la cantidad de digitos que se podrán utilizar al configurar una cuenta con" &
    "table."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Sistemas Ejemplo"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.AccountCaracterNumberSpinEdit.SuperTip = SuperToolTip4
        Me.AccountCaracterNumberSpinEdit.TabIndex = 8
        '
        'AllowDeleteCheckEdit
        '
        Me.AllowDeleteCheckEdit.Location = New System.Drawing.Point(12, 146)
        Me.AllowDeleteCheckEdit.MenuManager = Me.RibbonControl
        Me.AllowDeleteCheckEdit.Name = "AllowDeleteCheckEdit"
        Me.AllowDeleteCheckEdit.Properties.Caption = "Permitir borrar"
        Me.AllowDeleteCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowDeleteCheckEdit.StyleController = Me.LayoutControl1
        Me.AllowDeleteCheckEdit.TabIndex = 7
        '
        'CodeTextEdit
        '
        Me.CodeTextEdit.Location = New System.Drawing.Point(154, 12)
        Me.CodeTextEdit.MenuManager = Me.RibbonControl
        Me.CodeTextEdit.Name = "CodeTextEdit"
        Me.CodeTextEdit.Properties.MaxLength = 50
        Me.CodeTextEdit.Size = New System.Drawing.Size(115, 20)
        Me.CodeTextEdit.StyleController = Me.LayoutControl1
        Me.CodeTextEdit.TabIndex = 6
        '
        'TitleTextEdit
        '
        Me.TitleTextEdit.Location = New System.Drawing.Point(154, 36)
        Me.TitleTextEdit.Name = "TitleTextEdit"
        Me.TitleTextEdit.Properties.MaxLength = 50
        Me.TitleTextEdit.Size = New System.Drawing.Size(115, 20)
        Me.TitleTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem9.Text = "Titulo"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indica el titulo que desea darle a su vista tipo jerarquica."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Sistemas Ejemplo"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.TitleTextEdit.SuperTip = SuperToolTip5
        Me.TitleTextEdit.TabIndex = 5
        '
        'AllowExportExcelCheckEdit
        '
        Me.AllowExportExcelCheckEdit.Location = New System.Drawing.Point(12, 215)
        Me.AllowExportExcelCheckEdit.Name = "AllowExportExcelCheckEdit"
        Me.AllowExportExcelCheckEdit.Properties.Caption = "Permitir exportar a Excel"
        Me.AllowExportExcelCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowExportExcelCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Text = "Permitir exportar a Excel"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Con esta opcion se agrega un boton para que el usuario tenga la posibilidad de ex" &
    "portar los datos de la vista jerarquica a un archivo de Excel."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Sistemas Ejemplo"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.AllowExportExcelCheckEdit.SuperTip = SuperToolTip6
        Me.AllowExportExcelCheckEdit.TabIndex = 4
        '
        'AllowNewCheckEdit
        '
        Me.AllowNewCheckEdit.Location = New System.Drawing.Point(12, 100)
        Me.AllowNewCheckEdit.Name = "AllowNewCheckEdit"
        Me.AllowNewCheckEdit.Properties.Caption = "Permitir nuevos"
        Me.AllowNewCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowNewCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Text = "Permitir nuevos"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Con esta opcion se le mostrara un boton para poder agregar nuevos registros a la " &
    "vista jerarquica. Le da un acceso rapido para poder agregar un nuevo registro al" &
    " book."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Sistemas Ejemplo"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.AllowNewCheckEdit.SuperTip = SuperToolTip7
        Me.AllowNewCheckEdit.TabIndex = 0
        '
        'AllowPrintPreviewCheckEdit
        '
        Me.AllowPrintPreviewCheckEdit.Location = New System.Drawing.Point(12, 192)
        Me.AllowPrintPreviewCheckEdit.Name = "AllowPrintPreviewCheckEdit"
        Me.AllowPrintPreviewCheckEdit.Properties.Caption = "Permitir ver vista preeliminar"
        Me.AllowPrintPreviewCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowPrintPreviewCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Text = "Permitir ver vista preeliminar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Le permite mostrar una vista preeliminar de los datos del organigrama, mediante e" &
    "sta opcion tambien podra enviar a imprimir la vista jerarquica o guardarla en di" &
    "sco."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Sistemas Ejemplo"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.AllowPrintPreviewCheckEdit.SuperTip = SuperToolTip8
        Me.AllowPrintPreviewCheckEdit.TabIndex = 3
        '
        'AllowEditCheckEdit
        '
        Me.AllowEditCheckEdit.Location = New System.Drawing.Point(12, 123)
        Me.AllowEditCheckEdit.Name = "AllowEditCheckEdit"
        Me.AllowEditCheckEdit.Properties.Caption = "Permitir editar"
        Me.AllowEditCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowEditCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem17.Text = "Permitir editar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Permite editar el registro seleccionado. Mediante esta opcion abre la pantalla de " &
    "captura en la cual puede editar los datos del registro actualmente seleccionado."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Sistemas Ejemplo"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.AllowEditCheckEdit.SuperTip = SuperToolTip9
        Me.AllowEditCheckEdit.TabIndex = 1
        '
        'AllowMoveCheckEdit
        '
        Me.AllowMoveCheckEdit.Location = New System.Drawing.Point(12, 169)
        Me.AllowMoveCheckEdit.Name = "AllowMoveCheckEdit"
        Me.AllowMoveCheckEdit.Properties.Caption = "Permitir mover las jerarquias"
        Me.AllowMoveCheckEdit.Size = New System.Drawing.Size(257, 19)
        Me.AllowMoveCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem19.Text = "Permitir mover jerarquias"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Permite arrastrar los registros del book para poder mover las jerarquias del orga" &
    "nigrama, al final de editar las jerarquias debera presionar el boton de grabar."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Sistemas Ejemplo"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.AllowMoveCheckEdit.SuperTip = SuperToolTip10
        Me.AllowMoveCheckEdit.TabIndex = 2
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TitleLayoutControlItem, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem5, Me.CodeLayoutControlItem, Me.LayoutControlItem6, Me.AccountCaracterNumberLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(281, 246)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'TitleLayoutControlItem
        '
        Me.TitleLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TitleLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.TitleLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.TitleLayoutControlItem.Control = Me.TitleTextEdit
        Me.TitleLayoutControlItem.CustomizationFormText = "Titulo:"
        Me.TitleLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.TitleLayoutControlItem.Name = "TitleLayoutControlItem"
        Me.TitleLayoutControlItem.Size = New System.Drawing.Size(261, 24)
        Me.TitleLayoutControlItem.Text = "Titulo:"
        Me.TitleLayoutControlItem.TextSize = New System.Drawing.Size(138, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.AllowNewCheckEdit
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 88)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.AllowEditCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 111)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.AllowMoveCheckEdit
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 157)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.AllowPrintPreviewCheckEdit
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.AllowExportExcelCheckEdit
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 203)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(261, 16)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'CodeLayoutControlItem
        '
        Me.CodeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CodeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CodeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CodeLayoutControlItem.Control = Me.CodeTextEdit
        Me.CodeLayoutControlItem.CustomizationFormText = "Clave:"
        Me.CodeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.CodeLayoutControlItem.Name = "CodeLayoutControlItem"
        Me.CodeLayoutControlItem.Size = New System.Drawing.Size(261, 24)
        Me.CodeLayoutControlItem.Text = "Clave:"
        Me.CodeLayoutControlItem.TextSize = New System.Drawing.Size(138, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.AllowDeleteCheckEdit
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 134)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(261, 23)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'AccountCaracterNumberLayoutControlItem
        '
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.AccountCaracterNumberLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.AccountCaracterNumberLayoutControlItem.Control = Me.AccountCaracterNumberSpinEdit
        Me.AccountCaracterNumberLayoutControlItem.CustomizationFormText = "Digitos Cuenta Contable:"
        Me.AccountCaracterNumberLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.AccountCaracterNumberLayoutControlItem.Name = "AccountCaracterNumberLayoutControlItem"
        Me.AccountCaracterNumberLayoutControlItem.Size = New System.Drawing.Size(261, 24)
        Me.AccountCaracterNumberLayoutControlItem.Text = "Digitos Cuenta Contable:"
        Me.AccountCaracterNumberLayoutControlItem.TextSize = New System.Drawing.Size(138, 13)
        '
        'ConfigurationWizardPage
        '
        Me.ConfigurationWizardPage.Controls.Add(Me.GroupControl1)
        Me.ConfigurationWizardPage.DescriptionText = "Tiene la opcion de poder elegir entre dos diferentes opciones para organizar su i" &
    "nformacion"
        Me.ConfigurationWizardPage.Name = "ConfigurationWizardPage"
        Me.ConfigurationWizardPage.Size = New System.Drawing.Size(754, 354)
        Me.ConfigurationWizardPage.Text = "Configuracion del organigrama"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LayoutControl2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(754, 354)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Configuracion"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.CategoryCheckEdit)
        Me.LayoutControl2.Controls.Add(Me.TreeCheckEdit)
        Me.LayoutControl2.Controls.Add(Me.PictureEdit2)
        Me.LayoutControl2.Controls.Add(Me.PictureEdit1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 21)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(750, 331)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'CategoryCheckEdit
        '
        Me.CategoryCheckEdit.Location = New System.Drawing.Point(401, 12)
        Me.CategoryCheckEdit.MenuManager = Me.RibbonControl
        Me.CategoryCheckEdit.Name = "CategoryCheckEdit"
        Me.CategoryCheckEdit.Properties.Caption = "Categorias"
        Me.CategoryCheckEdit.Size = New System.Drawing.Size(337, 19)
        Me.CategoryCheckEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem21.Text = "Categorias"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "De tal forma la informacion se podra visualizar en categorias, simulando el compo" &
    "rtamiento de carpetas."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Sistemas Ejemplo"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.CategoryCheckEdit.SuperTip = SuperToolTip11
        Me.CategoryCheckEdit.TabIndex = 7
        '
        'TreeCheckEdit
        '
        Me.TreeCheckEdit.Location = New System.Drawing.Point(12, 12)
        Me.TreeCheckEdit.MenuManager = Me.RibbonControl
        Me.TreeCheckEdit.Name = "TreeCheckEdit"
        Me.TreeCheckEdit.Properties.Caption = "Arbol Jerarquico"
        Me.TreeCheckEdit.Size = New System.Drawing.Size(178, 19)
        Me.TreeCheckEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem23.Text = "Arbol Jerarquico"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Te permite organizar su informacion de tal forma que se puede visualizar por jerar" &
    "quias de acuerdo a sus necesidades."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "Sistemas Ejemplo"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.TreeCheckEdit.SuperTip = SuperToolTip12
        Me.TreeCheckEdit.TabIndex = 6
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = resources.GetObject("PictureEdit2.EditValue")
        Me.PictureEdit2.Location = New System.Drawing.Point(399, 46)
        Me.PictureEdit2.MenuManager = Me.RibbonControl
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.PictureEdit2.Size = New System.Drawing.Size(339, 263)
        Me.PictureEdit2.StyleController = Me.LayoutControl2
        Me.PictureEdit2.TabIndex = 5
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = resources.GetObject("PictureEdit1.EditValue")
        Me.PictureEdit1.Location = New System.Drawing.Point(12, 46)
        Me.PictureEdit1.MenuManager = Me.RibbonControl
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.PictureEdit1.Size = New System.Drawing.Size(319, 263)
        Me.PictureEdit1.StyleController = Me.LayoutControl2
        Me.PictureEdit1.TabIndex = 4
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem12, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.EmptySpaceItem13, Me.LayoutControlItem10, Me.EmptySpaceItem14, Me.LayoutControlItem11, Me.EmptySpaceItem10})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(750, 331)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(323, 34)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(64, 267)
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.PictureEdit1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(323, 267)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.PictureEdit2
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(387, 34)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(343, 267)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(182, 0)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(207, 23)
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.TreeCheckEdit
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(182, 23)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.AllowHotTrack = False
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(0, 23)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(730, 11)
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.CategoryCheckEdit
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(389, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(341, 23)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 301)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(730, 10)
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'xEBC650010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(786, 579)
        Me.Name = "xEBC650010"
        Me.Text = "CONFIGURACION DE ÁRBOLES JERÁRQUICOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeStructWizardControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TreeStructWizardControl.ResumeLayout(False)
        Me.SelectBookWizardPage.ResumeLayout(False)
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.BookLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookCaregoryComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FieldSelectionWizardPage.ResumeLayout(False)
        CType(Me.SelectedFieldsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookFieldsGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelectOptionsWizardPage.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.AccountCaracterNumberSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowDeleteCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowExportExcelCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowNewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowPrintPreviewCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowEditCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AllowMoveCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountCaracterNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigurationWizardPage.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.CategoryCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeStructWizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents SelectBookWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents BookLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents FieldSelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents UnselectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SelectedFieldsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BookFieldsGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SelectOptionsWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TitleTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AllowExportExcelCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowNewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowPrintPreviewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowEditCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowMoveCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TitleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowDeleteCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BookCaregoryComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ConfigurationWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CategoryCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TreeCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem14 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents AccountCaracterNumberSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents AccountCaracterNumberLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
