<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_ButtonConfig
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_ButtonConfig))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ConfigGroupSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupsLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.EnableCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEditUpdateAfterExecution = New DevExpress.XtraEditors.CheckEdit()
        Me.ParametersButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.SeccionComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.IdConfiguracionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IdOptionMinetraButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.MinetraOptionTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.OrderSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.ParametersExeTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IconPathButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.StoredProcedureTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FullPathExeButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.ProcessComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProgramComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.BotonNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ConfiguracionGeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ProgramLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IdConfiguracionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SeccionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DatosLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ProcessLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FullPathExeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StoredProcedureLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MinetraOptionTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IdOptionMinetraLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ParametersExeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PathIconLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BotonNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OrderLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ClaveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GroupsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnableCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEditUpdateAfterExecution.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeccionComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdConfiguracionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdOptionMinetraButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinetraOptionTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametersExeTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconPathButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StoredProcedureTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FullPathExeButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotonNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfiguracionGeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgramLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdConfiguracionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeccionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DatosLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FullPathExeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StoredProcedureLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinetraOptionTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdOptionMinetraLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParametersExeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PathIconLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BotonNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 408)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ClaveTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ConfigGroupSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.GroupsLookUpEdit)
        Me.LayoutControl1.Controls.Add(Me.EnableCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.CheckEditUpdateAfterExecution)
        Me.LayoutControl1.Controls.Add(Me.ParametersButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.SeccionComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.IdConfiguracionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.IdOptionMinetraButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.MinetraOptionTypeComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.OrderSpinEdit)
        Me.LayoutControl1.Controls.Add(Me.ParametersExeTextEdit)
        Me.LayoutControl1.Controls.Add(Me.IconPathButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.StoredProcedureTextEdit)
        Me.LayoutControl1.Controls.Add(Me.FullPathExeButtonEdit)
        Me.LayoutControl1.Controls.Add(Me.ProcessComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.DescriptionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ProgramComboBoxEdit)
        Me.LayoutControl1.Controls.Add(Me.BotonNameTextEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(384, 476)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ConfigGroupSimpleButton
        '
        Me.ConfigGroupSimpleButton.ImageOptions.Image = CType(resources.GetObject("ConfigGroupSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.ConfigGroupSimpleButton.Location = New System.Drawing.Point(321, 117)
        Me.ConfigGroupSimpleButton.Name = "ConfigGroupSimpleButton"
        Me.ConfigGroupSimpleButton.Size = New System.Drawing.Size(22, 22)
        Me.ConfigGroupSimpleButton.StyleController = Me.LayoutControl1
        Me.ConfigGroupSimpleButton.TabIndex = 23
        '
        'GroupsLookUpEdit
        '
        Me.GroupsLookUpEdit.Location = New System.Drawing.Point(167, 117)
        Me.GroupsLookUpEdit.Name = "GroupsLookUpEdit"
        Me.GroupsLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.GroupsLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Clave", "Clave"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Nombre", "Nombre"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Descripcion", "Descripción")})
        Me.GroupsLookUpEdit.Size = New System.Drawing.Size(150, 20)
        Me.GroupsLookUpEdit.StyleController = Me.LayoutControl1
        Me.GroupsLookUpEdit.TabIndex = 22
        '
        'EnableCheckEdit
        '
        Me.EnableCheckEdit.Location = New System.Drawing.Point(24, 462)
        Me.EnableCheckEdit.Name = "EnableCheckEdit"
        Me.EnableCheckEdit.Properties.Caption = "Visible"
        Me.EnableCheckEdit.Size = New System.Drawing.Size(319, 20)
        Me.EnableCheckEdit.StyleController = Me.LayoutControl1
        Me.EnableCheckEdit.TabIndex = 21
        '
        'CheckEditUpdateAfterExecution
        '
        Me.CheckEditUpdateAfterExecution.Location = New System.Drawing.Point(24, 438)
        Me.CheckEditUpdateAfterExecution.Name = "CheckEditUpdateAfterExecution"
        Me.CheckEditUpdateAfterExecution.Properties.Caption = "Actualizar despues de Ejecutar"
        Me.CheckEditUpdateAfterExecution.Size = New System.Drawing.Size(319, 20)
        Me.CheckEditUpdateAfterExecution.StyleController = Me.LayoutControl1
        Me.CheckEditUpdateAfterExecution.TabIndex = 20
        '
        'ParametersButtonEdit
        '
        Me.ParametersButtonEdit.Location = New System.Drawing.Point(167, 414)
        Me.ParametersButtonEdit.Name = "ParametersButtonEdit"
        Me.ParametersButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ParametersButtonEdit.Size = New System.Drawing.Size(176, 20)
        Me.ParametersButtonEdit.StyleController = Me.LayoutControl1
        Me.ParametersButtonEdit.TabIndex = 19
        '
        'SeccionComboBoxEdit
        '
        Me.SeccionComboBoxEdit.EditValue = "<Seleccione la Sección donde aparecerá el Botón>"
        Me.SeccionComboBoxEdit.Location = New System.Drawing.Point(167, 69)
        Me.SeccionComboBoxEdit.Name = "SeccionComboBoxEdit"
        Me.SeccionComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SeccionComboBoxEdit.Size = New System.Drawing.Size(176, 20)
        Me.SeccionComboBoxEdit.StyleController = Me.LayoutControl1
        Me.SeccionComboBoxEdit.TabIndex = 18
        '
        'IdConfiguracionTextEdit
        '
        Me.IdConfiguracionTextEdit.Enabled = False
        Me.IdConfiguracionTextEdit.Location = New System.Drawing.Point(167, 93)
        Me.IdConfiguracionTextEdit.Name = "IdConfiguracionTextEdit"
        Me.IdConfiguracionTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.IdConfiguracionTextEdit.StyleController = Me.LayoutControl1
        Me.IdConfiguracionTextEdit.TabIndex = 17
        '
        'IdOptionMinetraButtonEdit
        '
        Me.IdOptionMinetraButtonEdit.Location = New System.Drawing.Point(167, 390)
        Me.IdOptionMinetraButtonEdit.Name = "IdOptionMinetraButtonEdit"
        Me.IdOptionMinetraButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.IdOptionMinetraButtonEdit.Size = New System.Drawing.Size(176, 20)
        Me.IdOptionMinetraButtonEdit.StyleController = Me.LayoutControl1
        Me.IdOptionMinetraButtonEdit.TabIndex = 16
        '
        'MinetraOptionTypeComboBoxEdit
        '
        Me.MinetraOptionTypeComboBoxEdit.Location = New System.Drawing.Point(167, 366)
        Me.MinetraOptionTypeComboBoxEdit.Name = "MinetraOptionTypeComboBoxEdit"
        Me.MinetraOptionTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MinetraOptionTypeComboBoxEdit.Size = New System.Drawing.Size(176, 20)
        Me.MinetraOptionTypeComboBoxEdit.StyleController = Me.LayoutControl1
        Me.MinetraOptionTypeComboBoxEdit.TabIndex = 15
        '
        'OrderSpinEdit
        '
        Me.OrderSpinEdit.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OrderSpinEdit.Location = New System.Drawing.Point(167, 496)
        Me.OrderSpinEdit.Name = "OrderSpinEdit"
        Me.OrderSpinEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.OrderSpinEdit.Properties.Mask.EditMask = "n0"
        Me.OrderSpinEdit.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.OrderSpinEdit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.OrderSpinEdit.Size = New System.Drawing.Size(176, 20)
        Me.OrderSpinEdit.StyleController = Me.LayoutControl1
        Me.OrderSpinEdit.TabIndex = 14
        '
        'ParametersExeTextEdit
        '
        Me.ParametersExeTextEdit.Location = New System.Drawing.Point(167, 318)
        Me.ParametersExeTextEdit.Name = "ParametersExeTextEdit"
        Me.ParametersExeTextEdit.Properties.MaxLength = 100
        Me.ParametersExeTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.ParametersExeTextEdit.StyleController = Me.LayoutControl1
        Me.ParametersExeTextEdit.TabIndex = 13
        '
        'IconPathButtonEdit
        '
        Me.IconPathButtonEdit.Location = New System.Drawing.Point(167, 520)
        Me.IconPathButtonEdit.Name = "IconPathButtonEdit"
        Me.IconPathButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.IconPathButtonEdit.Size = New System.Drawing.Size(176, 20)
        Me.IconPathButtonEdit.StyleController = Me.LayoutControl1
        Me.IconPathButtonEdit.TabIndex = 12
        '
        'StoredProcedureTextEdit
        '
        Me.StoredProcedureTextEdit.Location = New System.Drawing.Point(167, 342)
        Me.StoredProcedureTextEdit.Name = "StoredProcedureTextEdit"
        Me.StoredProcedureTextEdit.Properties.MaxLength = 50
        Me.StoredProcedureTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.StoredProcedureTextEdit.StyleController = Me.LayoutControl1
        Me.StoredProcedureTextEdit.TabIndex = 11
        '
        'FullPathExeButtonEdit
        '
        Me.FullPathExeButtonEdit.Location = New System.Drawing.Point(167, 294)
        Me.FullPathExeButtonEdit.Name = "FullPathExeButtonEdit"
        Me.FullPathExeButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FullPathExeButtonEdit.Size = New System.Drawing.Size(176, 20)
        Me.FullPathExeButtonEdit.StyleController = Me.LayoutControl1
        Me.FullPathExeButtonEdit.TabIndex = 10
        '
        'ProcessComboBoxEdit
        '
        Me.ProcessComboBoxEdit.Location = New System.Drawing.Point(167, 270)
        Me.ProcessComboBoxEdit.Name = "ProcessComboBoxEdit"
        Me.ProcessComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ProcessComboBoxEdit.Size = New System.Drawing.Size(176, 20)
        Me.ProcessComboBoxEdit.StyleController = Me.LayoutControl1
        Me.ProcessComboBoxEdit.TabIndex = 7
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(167, 236)
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.MaxLength = 100
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.DescriptionTextEdit.StyleController = Me.LayoutControl1
        Me.DescriptionTextEdit.TabIndex = 6
        '
        'ProgramComboBoxEdit
        '
        Me.ProgramComboBoxEdit.EditValue = "<Seleccione un Programa/Satélite donde aparecerá el Botón>"
        Me.ProgramComboBoxEdit.Location = New System.Drawing.Point(167, 45)
        Me.ProgramComboBoxEdit.Name = "ProgramComboBoxEdit"
        Me.ProgramComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ProgramComboBoxEdit.Size = New System.Drawing.Size(176, 20)
        Me.ProgramComboBoxEdit.StyleController = Me.LayoutControl1
        Me.ProgramComboBoxEdit.TabIndex = 5
        '
        'BotonNameTextEdit
        '
        Me.BotonNameTextEdit.Location = New System.Drawing.Point(167, 212)
        Me.BotonNameTextEdit.Name = "BotonNameTextEdit"
        Me.BotonNameTextEdit.Properties.MaxLength = 50
        Me.BotonNameTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.BotonNameTextEdit.StyleController = Me.LayoutControl1
        Me.BotonNameTextEdit.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Root"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ConfiguracionGeneralLayoutControlGroup, Me.DatosLayoutControlGroup})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(367, 564)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'ConfiguracionGeneralLayoutControlGroup
        '
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Options.UseFont = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceGroup.Options.UseForeColor = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Options.UseFont = True
        Me.ConfiguracionGeneralLayoutControlGroup.AppearanceItemCaption.Options.UseForeColor = True
        Me.ConfiguracionGeneralLayoutControlGroup.CustomizationFormText = "Configuración General :"
        Me.ConfiguracionGeneralLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ProgramLayoutControlItem, Me.IdConfiguracionLayoutControlItem, Me.SeccionLayoutControlItem, Me.GroupLayoutControlItem, Me.LayoutControlItem4})
        Me.ConfiguracionGeneralLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ConfiguracionGeneralLayoutControlGroup.Name = "ConfiguracionGeneralLayoutControlGroup"
        Me.ConfiguracionGeneralLayoutControlGroup.Size = New System.Drawing.Size(347, 143)
        Me.ConfiguracionGeneralLayoutControlGroup.Text = "Configuración General del Botón:"
        Me.ConfiguracionGeneralLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'ProgramLayoutControlItem
        '
        Me.ProgramLayoutControlItem.Control = Me.ProgramComboBoxEdit
        Me.ProgramLayoutControlItem.CustomizationFormText = "Programa :"
        Me.ProgramLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ProgramLayoutControlItem.Name = "ProgramLayoutControlItem"
        Me.ProgramLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.ProgramLayoutControlItem.Text = "Programa/Satélite:"
        Me.ProgramLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'IdConfiguracionLayoutControlItem
        '
        Me.IdConfiguracionLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.IdConfiguracionLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.IdConfiguracionLayoutControlItem.Control = Me.IdConfiguracionTextEdit
        Me.IdConfiguracionLayoutControlItem.CustomizationFormText = "IdConfiguracion"
        Me.IdConfiguracionLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.IdConfiguracionLayoutControlItem.Name = "IdConfiguracionLayoutControlItem"
        Me.IdConfiguracionLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.IdConfiguracionLayoutControlItem.Text = "IdConfiguracion:"
        Me.IdConfiguracionLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'SeccionLayoutControlItem
        '
        Me.SeccionLayoutControlItem.Control = Me.SeccionComboBoxEdit
        Me.SeccionLayoutControlItem.CustomizationFormText = "Sección del programa :"
        Me.SeccionLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.SeccionLayoutControlItem.Name = "SeccionLayoutControlItem"
        Me.SeccionLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.SeccionLayoutControlItem.Text = "Sección del programa :"
        Me.SeccionLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'GroupLayoutControlItem
        '
        Me.GroupLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.GroupLayoutControlItem.Control = Me.GroupsLookUpEdit
        Me.GroupLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.GroupLayoutControlItem.Name = "GroupLayoutControlItem"
        Me.GroupLayoutControlItem.Size = New System.Drawing.Size(297, 26)
        Me.GroupLayoutControlItem.Text = "Grupo de procesos:"
        Me.GroupLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ConfigGroupSimpleButton
        Me.LayoutControlItem4.Location = New System.Drawing.Point(297, 72)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(26, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(26, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(26, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'DatosLayoutControlGroup
        '
        Me.DatosLayoutControlGroup.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DatosLayoutControlGroup.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.DatosLayoutControlGroup.AppearanceGroup.Options.UseFont = True
        Me.DatosLayoutControlGroup.AppearanceGroup.Options.UseForeColor = True
        Me.DatosLayoutControlGroup.CustomizationFormText = "Datos :"
        Me.DatosLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.DescriptionLayoutControlItem, Me.ProcessLayoutControlItem, Me.FullPathExeLayoutControlItem, Me.StoredProcedureLayoutControlItem, Me.MinetraOptionTypeLayoutControlItem, Me.IdOptionMinetraLayoutControlItem, Me.ParametersExeLayoutControlItem, Me.PathIconLayoutControlItem, Me.BotonNameLayoutControlItem, Me.OrderLayoutControlItem, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.ClaveLayoutControlItem})
        Me.DatosLayoutControlGroup.Location = New System.Drawing.Point(0, 143)
        Me.DatosLayoutControlGroup.Name = "DatosLayoutControlGroup"
        Me.DatosLayoutControlGroup.Size = New System.Drawing.Size(347, 401)
        Me.DatosLayoutControlGroup.Text = "Datos :"
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionTextEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripción :"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.DescriptionLayoutControlItem.Text = "Descripción :"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'ProcessLayoutControlItem
        '
        Me.ProcessLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ProcessLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ProcessLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ProcessLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ProcessLayoutControlItem.Control = Me.ProcessComboBoxEdit
        Me.ProcessLayoutControlItem.CustomizationFormText = "Tipo de proceso :"
        Me.ProcessLayoutControlItem.Location = New System.Drawing.Point(0, 82)
        Me.ProcessLayoutControlItem.Name = "ProcessLayoutControlItem"
        Me.ProcessLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.ProcessLayoutControlItem.Text = "Tipo de proceso :"
        Me.ProcessLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'FullPathExeLayoutControlItem
        '
        Me.FullPathExeLayoutControlItem.Control = Me.FullPathExeButtonEdit
        Me.FullPathExeLayoutControlItem.CustomizationFormText = "Ubicación del exe :"
        Me.FullPathExeLayoutControlItem.Location = New System.Drawing.Point(0, 106)
        Me.FullPathExeLayoutControlItem.Name = "FullPathExeLayoutControlItem"
        Me.FullPathExeLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.FullPathExeLayoutControlItem.Text = "Ubicación del Exe :"
        Me.FullPathExeLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        Me.FullPathExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'StoredProcedureLayoutControlItem
        '
        Me.StoredProcedureLayoutControlItem.Control = Me.StoredProcedureTextEdit
        Me.StoredProcedureLayoutControlItem.CustomizationFormText = "Nombre del SP :"
        Me.StoredProcedureLayoutControlItem.Location = New System.Drawing.Point(0, 154)
        Me.StoredProcedureLayoutControlItem.Name = "StoredProcedureLayoutControlItem"
        Me.StoredProcedureLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.StoredProcedureLayoutControlItem.Text = "Nombre del SP :"
        Me.StoredProcedureLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        Me.StoredProcedureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'MinetraOptionTypeLayoutControlItem
        '
        Me.MinetraOptionTypeLayoutControlItem.Control = Me.MinetraOptionTypeComboBoxEdit
        Me.MinetraOptionTypeLayoutControlItem.CustomizationFormText = "Tipo de opción en Minetra :"
        Me.MinetraOptionTypeLayoutControlItem.Location = New System.Drawing.Point(0, 178)
        Me.MinetraOptionTypeLayoutControlItem.Name = "MinetraOptionTypeLayoutControlItem"
        Me.MinetraOptionTypeLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.MinetraOptionTypeLayoutControlItem.Text = "Tipo de opción en Minetra :"
        Me.MinetraOptionTypeLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'IdOptionMinetraLayoutControlItem
        '
        Me.IdOptionMinetraLayoutControlItem.Control = Me.IdOptionMinetraButtonEdit
        Me.IdOptionMinetraLayoutControlItem.CustomizationFormText = "Opción :"
        Me.IdOptionMinetraLayoutControlItem.Location = New System.Drawing.Point(0, 202)
        Me.IdOptionMinetraLayoutControlItem.Name = "IdOptionMinetraLayoutControlItem"
        Me.IdOptionMinetraLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.IdOptionMinetraLayoutControlItem.Text = "Opción :"
        Me.IdOptionMinetraLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'ParametersExeLayoutControlItem
        '
        Me.ParametersExeLayoutControlItem.Control = Me.ParametersExeTextEdit
        Me.ParametersExeLayoutControlItem.CustomizationFormText = "Parámetros del exe :"
        Me.ParametersExeLayoutControlItem.Location = New System.Drawing.Point(0, 130)
        Me.ParametersExeLayoutControlItem.Name = "ParametersExeLayoutControlItem"
        Me.ParametersExeLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.ParametersExeLayoutControlItem.Text = "Parámetros del exe :"
        Me.ParametersExeLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        Me.ParametersExeLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'PathIconLayoutControlItem
        '
        Me.PathIconLayoutControlItem.Control = Me.IconPathButtonEdit
        Me.PathIconLayoutControlItem.CustomizationFormText = "Ruta del ícono :"
        Me.PathIconLayoutControlItem.Location = New System.Drawing.Point(0, 332)
        Me.PathIconLayoutControlItem.Name = "PathIconLayoutControlItem"
        Me.PathIconLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.PathIconLayoutControlItem.Text = "Ruta del ícono :"
        Me.PathIconLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'BotonNameLayoutControlItem
        '
        Me.BotonNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.BotonNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.BotonNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.BotonNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.BotonNameLayoutControlItem.Control = Me.BotonNameTextEdit
        Me.BotonNameLayoutControlItem.CustomizationFormText = "Nombre :"
        Me.BotonNameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.BotonNameLayoutControlItem.Name = "BotonNameLayoutControlItem"
        Me.BotonNameLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.BotonNameLayoutControlItem.Text = "Nombre / Prompt botón :"
        Me.BotonNameLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'OrderLayoutControlItem
        '
        Me.OrderLayoutControlItem.Control = Me.OrderSpinEdit
        Me.OrderLayoutControlItem.CustomizationFormText = "Orden :"
        Me.OrderLayoutControlItem.Location = New System.Drawing.Point(0, 308)
        Me.OrderLayoutControlItem.Name = "OrderLayoutControlItem"
        Me.OrderLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.OrderLayoutControlItem.Text = "Orden del Botón:"
        Me.OrderLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(323, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 298)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(323, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ParametersButtonEdit
        Me.LayoutControlItem1.CustomizationFormText = "Parametros :"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 226)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(323, 24)
        Me.LayoutControlItem1.Text = "Parametros :"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(140, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.CheckEditUpdateAfterExecution
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 250)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(323, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.EnableCheckEdit
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 274)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(323, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Location = New System.Drawing.Point(167, 188)
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Properties.Mask.EditMask = "[A-Z0-9_]+"
        Me.ClaveTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ClaveTextEdit.Properties.MaxLength = 50
        Me.ClaveTextEdit.Size = New System.Drawing.Size(176, 20)
        Me.ClaveTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Clave"
        ToolTipItem1.Text = "Clave única del botón"
        ToolTipTitleItem3.Text = "Northwind Soluciones"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem3)
        Me.ClaveTextEdit.SuperTip = SuperToolTip1
        Me.ClaveTextEdit.TabIndex = 24
        '
        'ClaveLayoutControlItem
        '
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ClaveLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ClaveLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ClaveLayoutControlItem.Control = Me.ClaveTextEdit
        Me.ClaveLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ClaveLayoutControlItem.Name = "ClaveLayoutControlItem"
        Me.ClaveLayoutControlItem.Size = New System.Drawing.Size(323, 24)
        Me.ClaveLayoutControlItem.Text = "Clave:"
        Me.ClaveLayoutControlItem.TextSize = New System.Drawing.Size(140, 13)
        '
        'CTRL_ButtonConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "CTRL_ButtonConfig"
        Me.Size = New System.Drawing.Size(384, 476)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.GroupsLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnableCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEditUpdateAfterExecution.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametersButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeccionComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdConfiguracionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdOptionMinetraButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinetraOptionTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderSpinEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametersExeTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconPathButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StoredProcedureTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FullPathExeButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotonNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfiguracionGeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgramLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdConfiguracionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeccionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DatosLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FullPathExeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StoredProcedureLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinetraOptionTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdOptionMinetraLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParametersExeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PathIconLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BotonNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DatosLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ProgramComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BotonNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BotonNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProgramLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProcessComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProcessLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FullPathExeButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents FullPathExeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StoredProcedureTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StoredProcedureLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IconPathButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PathIconLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OrderSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ParametersExeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ParametersExeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OrderLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MinetraOptionTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents MinetraOptionTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IdOptionMinetraButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents IdOptionMinetraLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents IdConfiguracionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IdConfiguracionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SeccionComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SeccionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParametersButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ConfiguracionGeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CheckEditUpdateAfterExecution As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EnableCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupsLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GroupLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ConfigGroupSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ClaveLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
