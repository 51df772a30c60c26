Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xCNC190010
    Inherits eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC190010))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.ValidateSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ButtonLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.CreateProjectSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ValidateConfigurationSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ValidateExistingButtonLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ValidateConfigurationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CreateProjectLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CreateProjectXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonLayoutControl.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidateExistingButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidateConfigurationLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CreateProjectLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(711, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.CreateProjectXtraUserControl1)
        Me.ClientPanel.Controls.Add(Me.ButtonLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(711, 419)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'ValidateSimpleButton
        '
        Me.ValidateSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.ValidateSimpleButton.Location = New System.Drawing.Point(12, 12)
        Me.ValidateSimpleButton.Name = "ValidateSimpleButton"
        Me.ValidateSimpleButton.Size = New System.Drawing.Size(59, 22)
        Me.ValidateSimpleButton.StyleController = Me.ButtonLayoutControl
        Me.ValidateSimpleButton.TabIndex = 1
        Me.ValidateSimpleButton.Text = "Validar"
        '
        'ButtonLayoutControl
        '
        Me.ButtonLayoutControl.Controls.Add(Me.CreateProjectSimpleButton)
        Me.ButtonLayoutControl.Controls.Add(Me.ValidateConfigurationSimpleButton)
        Me.ButtonLayoutControl.Controls.Add(Me.ValidateSimpleButton)
        Me.ButtonLayoutControl.Location = New System.Drawing.Point(205, 330)
        Me.ButtonLayoutControl.Name = "ButtonLayoutControl"
        Me.ButtonLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ButtonLayoutControl.Root = Me.LayoutControlGroup1
        Me.ButtonLayoutControl.Size = New System.Drawing.Size(297, 55)
        Me.ButtonLayoutControl.TabIndex = 2
        Me.ButtonLayoutControl.Text = "LayoutControl1"
        '
        'CreateProjectSimpleButton
        '
        Me.CreateProjectSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.CreateProjectSimpleButton.Location = New System.Drawing.Point(206, 12)
        Me.CreateProjectSimpleButton.Name = "CreateProjectSimpleButton"
        Me.CreateProjectSimpleButton.Size = New System.Drawing.Size(79, 22)
        Me.CreateProjectSimpleButton.StyleController = Me.ButtonLayoutControl
        ToolTipTitleItem9.Text = "Instalar BD"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Instalar la base de datos del nuevo proyecto de minetra."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem9)
        SuperToolTip3.Items.Add(ToolTipItem9)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem10)
        Me.CreateProjectSimpleButton.SuperTip = SuperToolTip3
        Me.CreateProjectSimpleButton.TabIndex = 5
        Me.CreateProjectSimpleButton.Text = "Instalar BD"
        '
        'ValidateConfigurationSimpleButton
        '
        Me.ValidateConfigurationSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.ValidateConfigurationSimpleButton.Location = New System.Drawing.Point(75, 12)
        Me.ValidateConfigurationSimpleButton.Name = "ValidateConfigurationSimpleButton"
        Me.ValidateConfigurationSimpleButton.Size = New System.Drawing.Size(127, 22)
        Me.ValidateConfigurationSimpleButton.StyleController = Me.ButtonLayoutControl
        ToolTipTitleItem11.Text = "Validar Configuracion"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Valida que la configuracion realizada sea valida."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem11)
        SuperToolTip4.Items.Add(ToolTipItem10)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem12)
        Me.ValidateConfigurationSimpleButton.SuperTip = SuperToolTip4
        Me.ValidateConfigurationSimpleButton.TabIndex = 4
        Me.ValidateConfigurationSimpleButton.Text = "Validar Configuracion"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ValidateExistingButtonLayoutControlItem, Me.ValidateConfigurationLayoutControlItem, Me.CreateProjectLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(297, 55)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'ValidateExistingButtonLayoutControlItem
        '
        Me.ValidateExistingButtonLayoutControlItem.Control = Me.ValidateSimpleButton
        Me.ValidateExistingButtonLayoutControlItem.CustomizationFormText = "ValidateExistingButtonLayoutControlItem"
        Me.ValidateExistingButtonLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ValidateExistingButtonLayoutControlItem.Name = "ValidateExistingButtonLayoutControlItem"
        Me.ValidateExistingButtonLayoutControlItem.Size = New System.Drawing.Size(63, 35)
        Me.ValidateExistingButtonLayoutControlItem.Text = "ValidateExistingButtonLayoutControlItem"
        Me.ValidateExistingButtonLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ValidateExistingButtonLayoutControlItem.TextToControlDistance = 0
        Me.ValidateExistingButtonLayoutControlItem.TextVisible = False
        '
        'ValidateConfigurationLayoutControlItem
        '
        Me.ValidateConfigurationLayoutControlItem.Control = Me.ValidateConfigurationSimpleButton
        Me.ValidateConfigurationLayoutControlItem.CustomizationFormText = "ValidateConfigurationLayoutControlItem"
        Me.ValidateConfigurationLayoutControlItem.Location = New System.Drawing.Point(63, 0)
        Me.ValidateConfigurationLayoutControlItem.Name = "ValidateConfigurationLayoutControlItem"
        Me.ValidateConfigurationLayoutControlItem.Size = New System.Drawing.Size(131, 35)
        Me.ValidateConfigurationLayoutControlItem.Text = "ValidateConfigurationLayoutControlItem"
        Me.ValidateConfigurationLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ValidateConfigurationLayoutControlItem.TextToControlDistance = 0
        Me.ValidateConfigurationLayoutControlItem.TextVisible = False
        '
        'CreateProjectLayoutControlItem
        '
        Me.CreateProjectLayoutControlItem.Control = Me.CreateProjectSimpleButton
        Me.CreateProjectLayoutControlItem.CustomizationFormText = "CreateProjectLayoutControlItem"
        Me.CreateProjectLayoutControlItem.Location = New System.Drawing.Point(194, 0)
        Me.CreateProjectLayoutControlItem.Name = "CreateProjectLayoutControlItem"
        Me.CreateProjectLayoutControlItem.Size = New System.Drawing.Size(83, 35)
        Me.CreateProjectLayoutControlItem.Text = "CreateProjectLayoutControlItem"
        Me.CreateProjectLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.CreateProjectLayoutControlItem.TextToControlDistance = 0
        Me.CreateProjectLayoutControlItem.TextVisible = False
        '
        'CreateProjectXtraUserControl1
        '
        Me.CreateProjectXtraUserControl1.AllowSelectDatabaseCreation = True
        Me.CreateProjectXtraUserControl1.CreateDatabases = False
        Me.CreateProjectXtraUserControl1.LicenseInfo = Nothing
        Me.CreateProjectXtraUserControl1.LicenseServiceProxy = Nothing
        Me.CreateProjectXtraUserControl1.Location = New System.Drawing.Point(116, 10)
        Me.CreateProjectXtraUserControl1.Name = "CreateProjectXtraUserControl1"
        Me.CreateProjectXtraUserControl1.ProjectInfo = Nothing
        Me.CreateProjectXtraUserControl1.ReadOnly = True
        Me.CreateProjectXtraUserControl1.ShowProjectInfo = True
        Me.CreateProjectXtraUserControl1.Size = New System.Drawing.Size(467, 331)
        Me.CreateProjectXtraUserControl1.TabIndex = 3
        '
        'xCNC190010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(711, 499)
        Me.Name = "xCNC190010"
        Me.Text = "CONSULTA DE PROYECTO DE MINETRA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonLayoutControl.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidateExistingButtonLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidateConfigurationLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CreateProjectLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ValidateSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButtonLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ValidateExistingButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ValidateConfigurationSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ValidateConfigurationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CreateProjectSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CreateProjectLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CreateProjectXtraUserControl1 As LORVAVEX.MINETRA.WinForms.Chk_Net.Controls.CreateProjectXtraUserControl
End Class
End Namespace
