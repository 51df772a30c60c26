Namespace Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstallSatellitesXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.SatellitesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SatellitesLayoutView = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        Me.AssemblyNameLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.AssemblyDescriptionLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.AssemblyDescriptionRepositoryItemMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.layoutViewField_LayoutViewColumn1_1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.ClassFullNameLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_2 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.IsInstalledLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.IsInstalledRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.layoutViewField_LayoutViewColumn1_3 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.RegisterSerialKeyLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.RegisterSerialKeyRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.layoutViewField_LayoutViewColumn1_8 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.VerifyLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.VerifyRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.layoutViewField_LayoutViewColumn1_4 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.IconLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.IconRepositoryItemPictureEdit = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.layoutViewField_LayoutViewColumn1_5 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.MoreInfoUrlLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.MoreInfoUrlRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.layoutViewField_LayoutViewColumn1_6 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.SerialKeyLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_7 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.UninstallLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.UninstallRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.layoutViewField_LayoutViewColumn1_9 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.ExpirationDateLayoutViewColumn = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        Me.layoutViewField_LayoutViewColumn1_10 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        Me.LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        CType(Me.SatellitesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SatellitesLayoutView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AssemblyDescriptionRepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsInstalledRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegisterSerialKeyRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VerifyRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconRepositoryItemPictureEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoreInfoUrlRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UninstallRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutViewField_LayoutViewColumn1_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SatellitesGridControl
        '
        Me.SatellitesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SatellitesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SatellitesGridControl.MainView = Me.SatellitesLayoutView
        Me.SatellitesGridControl.Name = "SatellitesGridControl"
        Me.SatellitesGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.IsInstalledRepositoryItemCheckEdit, Me.VerifyRepositoryItemHyperLinkEdit, Me.IconRepositoryItemPictureEdit, Me.AssemblyDescriptionRepositoryItemMemoEdit, Me.MoreInfoUrlRepositoryItemHyperLinkEdit, Me.RegisterSerialKeyRepositoryItemHyperLinkEdit, Me.UninstallRepositoryItemHyperLinkEdit})
        Me.SatellitesGridControl.Size = New System.Drawing.Size(685, 297)
        Me.SatellitesGridControl.TabIndex = 1
        Me.SatellitesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SatellitesLayoutView})
        '
        'SatellitesLayoutView
        '
        Me.SatellitesLayoutView.CardMinSize = New System.Drawing.Size(256, 132)
        Me.SatellitesLayoutView.Columns.AddRange(New DevExpress.XtraGrid.Columns.LayoutViewColumn() {Me.AssemblyNameLayoutViewColumn, Me.AssemblyDescriptionLayoutViewColumn, Me.ClassFullNameLayoutViewColumn, Me.IsInstalledLayoutViewColumn, Me.RegisterSerialKeyLayoutViewColumn, Me.VerifyLayoutViewColumn, Me.IconLayoutViewColumn, Me.MoreInfoUrlLayoutViewColumn, Me.SerialKeyLayoutViewColumn, Me.UninstallLayoutViewColumn, Me.ExpirationDateLayoutViewColumn})
        Me.SatellitesLayoutView.GridControl = Me.SatellitesGridControl
        Me.SatellitesLayoutView.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutViewField_LayoutViewColumn1_2})
        Me.SatellitesLayoutView.Name = "SatellitesLayoutView"
        Me.SatellitesLayoutView.OptionsCustomization.AllowFilter = False
        Me.SatellitesLayoutView.OptionsCustomization.AllowSort = False
        Me.SatellitesLayoutView.OptionsItemText.AlignMode = DevExpress.XtraGrid.Views.Layout.FieldTextAlignMode.AutoSize
        Me.SatellitesLayoutView.OptionsMultiRecordMode.MaxCardColumns = 4
        Me.SatellitesLayoutView.OptionsMultiRecordMode.MaxCardRows = 3
        Me.SatellitesLayoutView.OptionsMultiRecordMode.MultiRowScrollBarOrientation = DevExpress.XtraGrid.Views.Layout.ScrollBarOrientation.Horizontal
        Me.SatellitesLayoutView.OptionsView.AnimationType = DevExpress.XtraGrid.Views.Base.GridAnimationType.AnimateAllContent
        Me.SatellitesLayoutView.OptionsView.ShowCardCaption = False
        Me.SatellitesLayoutView.OptionsView.ShowHeaderPanel = False
        Me.SatellitesLayoutView.OptionsView.ViewMode = DevExpress.XtraGrid.Views.Layout.LayoutViewMode.MultiRecord
        Me.SatellitesLayoutView.TemplateCard = Me.LayoutViewCard1
        '
        'AssemblyNameLayoutViewColumn
        '
        Me.AssemblyNameLayoutViewColumn.AppearanceCell.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssemblyNameLayoutViewColumn.AppearanceCell.Options.UseFont = True
        Me.AssemblyNameLayoutViewColumn.Caption = "Nombre del Programa"
        Me.AssemblyNameLayoutViewColumn.FieldName = "AssemblyName"
        Me.AssemblyNameLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1
        Me.AssemblyNameLayoutViewColumn.Name = "AssemblyNameLayoutViewColumn"
        Me.AssemblyNameLayoutViewColumn.OptionsColumn.AllowEdit = False
        Me.AssemblyNameLayoutViewColumn.OptionsColumn.AllowFocus = False
        '
        'layoutViewField_LayoutViewColumn1
        '
        Me.layoutViewField_LayoutViewColumn1.EditorPreferredWidth = 144
        Me.layoutViewField_LayoutViewColumn1.Location = New System.Drawing.Point(88, 0)
        Me.layoutViewField_LayoutViewColumn1.Name = "layoutViewField_LayoutViewColumn1"
        Me.layoutViewField_LayoutViewColumn1.Size = New System.Drawing.Size(148, 20)
        Me.layoutViewField_LayoutViewColumn1.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1.TextVisible = False
        '
        'AssemblyDescriptionLayoutViewColumn
        '
        Me.AssemblyDescriptionLayoutViewColumn.Caption = "Descripcion"
        Me.AssemblyDescriptionLayoutViewColumn.ColumnEdit = Me.AssemblyDescriptionRepositoryItemMemoEdit
        Me.AssemblyDescriptionLayoutViewColumn.FieldName = "AssemblyDescription"
        Me.AssemblyDescriptionLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_1
        Me.AssemblyDescriptionLayoutViewColumn.Name = "AssemblyDescriptionLayoutViewColumn"
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowEdit = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowFocus = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowMove = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowShowHide = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.AssemblyDescriptionLayoutViewColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsField.SortFilterButtonShowMode = DevExpress.XtraGrid.Views.Layout.SortFilterButtonShowMode.RecordTextButton
        Me.AssemblyDescriptionLayoutViewColumn.OptionsFilter.AllowAutoFilter = False
        Me.AssemblyDescriptionLayoutViewColumn.OptionsFilter.AllowFilter = False
        '
        'AssemblyDescriptionRepositoryItemMemoEdit
        '
        Me.AssemblyDescriptionRepositoryItemMemoEdit.Name = "AssemblyDescriptionRepositoryItemMemoEdit"
        '
        'layoutViewField_LayoutViewColumn1_1
        '
        Me.layoutViewField_LayoutViewColumn1_1.EditorPreferredWidth = 144
        Me.layoutViewField_LayoutViewColumn1_1.Location = New System.Drawing.Point(88, 20)
        Me.layoutViewField_LayoutViewColumn1_1.Name = "layoutViewField_LayoutViewColumn1_1"
        Me.layoutViewField_LayoutViewColumn1_1.Size = New System.Drawing.Size(148, 22)
        Me.layoutViewField_LayoutViewColumn1_1.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_1.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_1.TextVisible = False
        '
        'ClassFullNameLayoutViewColumn
        '
        Me.ClassFullNameLayoutViewColumn.Caption = "Nombre de la Clase"
        Me.ClassFullNameLayoutViewColumn.FieldName = "ClassFullName"
        Me.ClassFullNameLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_2
        Me.ClassFullNameLayoutViewColumn.Name = "ClassFullNameLayoutViewColumn"
        '
        'layoutViewField_LayoutViewColumn1_2
        '
        Me.layoutViewField_LayoutViewColumn1_2.EditorPreferredWidth = 10
        Me.layoutViewField_LayoutViewColumn1_2.Location = New System.Drawing.Point(0, 0)
        Me.layoutViewField_LayoutViewColumn1_2.Name = "layoutViewField_LayoutViewColumn1_2"
        Me.layoutViewField_LayoutViewColumn1_2.Size = New System.Drawing.Size(236, 122)
        Me.layoutViewField_LayoutViewColumn1_2.TextSize = New System.Drawing.Size(107, 20)
        Me.layoutViewField_LayoutViewColumn1_2.TextToControlDistance = 5
        '
        'IsInstalledLayoutViewColumn
        '
        Me.IsInstalledLayoutViewColumn.Caption = "¿Instalado?"
        Me.IsInstalledLayoutViewColumn.ColumnEdit = Me.IsInstalledRepositoryItemCheckEdit
        Me.IsInstalledLayoutViewColumn.FieldName = "IsInstalled"
        Me.IsInstalledLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_3
        Me.IsInstalledLayoutViewColumn.Name = "IsInstalledLayoutViewColumn"
        '
        'IsInstalledRepositoryItemCheckEdit
        '
        Me.IsInstalledRepositoryItemCheckEdit.AutoHeight = False
        Me.IsInstalledRepositoryItemCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.IsInstalledRepositoryItemCheckEdit.Name = "IsInstalledRepositoryItemCheckEdit"
        Me.IsInstalledRepositoryItemCheckEdit.PictureChecked = My.Resources.Resources.Symbol_Check
        Me.IsInstalledRepositoryItemCheckEdit.PictureGrayed = My.Resources.Resources.Disable
        Me.IsInstalledRepositoryItemCheckEdit.PictureUnchecked = My.Resources.Resources.Disable
        '
        'layoutViewField_LayoutViewColumn1_3
        '
        Me.layoutViewField_LayoutViewColumn1_3.EditorPreferredWidth = 20
        Me.layoutViewField_LayoutViewColumn1_3.Location = New System.Drawing.Point(0, 42)
        Me.layoutViewField_LayoutViewColumn1_3.Name = "layoutViewField_LayoutViewColumn1_3"
        Me.layoutViewField_LayoutViewColumn1_3.Size = New System.Drawing.Size(88, 20)
        Me.layoutViewField_LayoutViewColumn1_3.TextSize = New System.Drawing.Size(59, 13)
        Me.layoutViewField_LayoutViewColumn1_3.TextToControlDistance = 5
        '
        'RegisterSerialKeyLayoutViewColumn
        '
        Me.RegisterSerialKeyLayoutViewColumn.Caption = "Register Serial Key"
        Me.RegisterSerialKeyLayoutViewColumn.ColumnEdit = Me.RegisterSerialKeyRepositoryItemHyperLinkEdit
        Me.RegisterSerialKeyLayoutViewColumn.FieldName = "RegisterSerialKeyLayoutViewColumn"
        Me.RegisterSerialKeyLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_8
        Me.RegisterSerialKeyLayoutViewColumn.Name = "RegisterSerialKeyLayoutViewColumn"
        Me.RegisterSerialKeyLayoutViewColumn.UnboundExpression = "Iif([IsInstalled] == true And [SerialKey] == 'VERSION DEMO', 'Registrar Serial K" & _
            "ey' ,'' )"
        Me.RegisterSerialKeyLayoutViewColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'RegisterSerialKeyRepositoryItemHyperLinkEdit
        '
        Me.RegisterSerialKeyRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.RegisterSerialKeyRepositoryItemHyperLinkEdit.Name = "RegisterSerialKeyRepositoryItemHyperLinkEdit"
        '
        'layoutViewField_LayoutViewColumn1_8
        '
        Me.layoutViewField_LayoutViewColumn1_8.EditorPreferredWidth = 60
        Me.layoutViewField_LayoutViewColumn1_8.Location = New System.Drawing.Point(172, 62)
        Me.layoutViewField_LayoutViewColumn1_8.Name = "layoutViewField_LayoutViewColumn1_8"
        Me.layoutViewField_LayoutViewColumn1_8.Size = New System.Drawing.Size(64, 20)
        Me.layoutViewField_LayoutViewColumn1_8.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_8.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_8.TextVisible = False
        '
        'VerifyLayoutViewColumn
        '
        Me.VerifyLayoutViewColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.VerifyLayoutViewColumn.AppearanceCell.Options.UseFont = True
        Me.VerifyLayoutViewColumn.Caption = "Verificar"
        Me.VerifyLayoutViewColumn.ColumnEdit = Me.VerifyRepositoryItemHyperLinkEdit
        Me.VerifyLayoutViewColumn.FieldName = "VerifyLayoutViewColumn"
        Me.VerifyLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_4
        Me.VerifyLayoutViewColumn.Name = "VerifyLayoutViewColumn"
        Me.VerifyLayoutViewColumn.UnboundExpression = "Iif([IsInstalled] == True, '' , 'Instalar')"
        Me.VerifyLayoutViewColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'VerifyRepositoryItemHyperLinkEdit
        '
        Me.VerifyRepositoryItemHyperLinkEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.VerifyRepositoryItemHyperLinkEdit.Appearance.Options.UseFont = True
        Me.VerifyRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.VerifyRepositoryItemHyperLinkEdit.Name = "VerifyRepositoryItemHyperLinkEdit"
        '
        'layoutViewField_LayoutViewColumn1_4
        '
        Me.layoutViewField_LayoutViewColumn1_4.EditorPreferredWidth = 81
        Me.layoutViewField_LayoutViewColumn1_4.Location = New System.Drawing.Point(88, 42)
        Me.layoutViewField_LayoutViewColumn1_4.Name = "layoutViewField_LayoutViewColumn1_4"
        Me.layoutViewField_LayoutViewColumn1_4.Size = New System.Drawing.Size(85, 20)
        Me.layoutViewField_LayoutViewColumn1_4.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_4.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_4.TextVisible = False
        '
        'IconLayoutViewColumn
        '
        Me.IconLayoutViewColumn.Caption = "Icono"
        Me.IconLayoutViewColumn.ColumnEdit = Me.IconRepositoryItemPictureEdit
        Me.IconLayoutViewColumn.FieldName = "AssemblyIcon"
        Me.IconLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_5
        Me.IconLayoutViewColumn.Name = "IconLayoutViewColumn"
        Me.IconLayoutViewColumn.OptionsColumn.AllowEdit = False
        Me.IconLayoutViewColumn.OptionsColumn.AllowFocus = False
        Me.IconLayoutViewColumn.OptionsColumn.AllowMove = False
        Me.IconLayoutViewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.IconLayoutViewColumn.OptionsColumn.ReadOnly = True
        '
        'IconRepositoryItemPictureEdit
        '
        Me.IconRepositoryItemPictureEdit.Name = "IconRepositoryItemPictureEdit"
        '
        'layoutViewField_LayoutViewColumn1_5
        '
        Me.layoutViewField_LayoutViewColumn1_5.EditorPreferredWidth = 84
        Me.layoutViewField_LayoutViewColumn1_5.Location = New System.Drawing.Point(0, 0)
        Me.layoutViewField_LayoutViewColumn1_5.Name = "layoutViewField_LayoutViewColumn1_5"
        Me.layoutViewField_LayoutViewColumn1_5.Size = New System.Drawing.Size(88, 42)
        Me.layoutViewField_LayoutViewColumn1_5.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_5.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_5.TextVisible = False
        '
        'MoreInfoUrlLayoutViewColumn
        '
        Me.MoreInfoUrlLayoutViewColumn.Caption = "Para más información"
        Me.MoreInfoUrlLayoutViewColumn.ColumnEdit = Me.MoreInfoUrlRepositoryItemHyperLinkEdit
        Me.MoreInfoUrlLayoutViewColumn.FieldName = "MoreInfoUrl"
        Me.MoreInfoUrlLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_6
        Me.MoreInfoUrlLayoutViewColumn.Name = "MoreInfoUrlLayoutViewColumn"
        Me.MoreInfoUrlLayoutViewColumn.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.MoreInfoUrlLayoutViewColumn.OptionsColumn.AllowMove = False
        Me.MoreInfoUrlLayoutViewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.MoreInfoUrlLayoutViewColumn.OptionsFilter.AllowAutoFilter = False
        Me.MoreInfoUrlLayoutViewColumn.OptionsFilter.AllowFilter = False
        '
        'MoreInfoUrlRepositoryItemHyperLinkEdit
        '
        Me.MoreInfoUrlRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.MoreInfoUrlRepositoryItemHyperLinkEdit.Name = "MoreInfoUrlRepositoryItemHyperLinkEdit"
        '
        'layoutViewField_LayoutViewColumn1_6
        '
        Me.layoutViewField_LayoutViewColumn1_6.EditorPreferredWidth = 121
        Me.layoutViewField_LayoutViewColumn1_6.Location = New System.Drawing.Point(0, 102)
        Me.layoutViewField_LayoutViewColumn1_6.Name = "layoutViewField_LayoutViewColumn1_6"
        Me.layoutViewField_LayoutViewColumn1_6.Size = New System.Drawing.Size(236, 20)
        Me.layoutViewField_LayoutViewColumn1_6.TextSize = New System.Drawing.Size(106, 13)
        Me.layoutViewField_LayoutViewColumn1_6.TextToControlDistance = 5
        '
        'SerialKeyLayoutViewColumn
        '
        Me.SerialKeyLayoutViewColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.SerialKeyLayoutViewColumn.AppearanceCell.Options.UseFont = True
        Me.SerialKeyLayoutViewColumn.AppearanceCell.Options.UseTextOptions = True
        Me.SerialKeyLayoutViewColumn.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SerialKeyLayoutViewColumn.Caption = "Serial Key"
        Me.SerialKeyLayoutViewColumn.FieldName = "SerialKey"
        Me.SerialKeyLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_7
        Me.SerialKeyLayoutViewColumn.Name = "SerialKeyLayoutViewColumn"
        Me.SerialKeyLayoutViewColumn.OptionsColumn.AllowEdit = False
        Me.SerialKeyLayoutViewColumn.OptionsColumn.AllowFocus = False
        Me.SerialKeyLayoutViewColumn.OptionsColumn.AllowMove = False
        Me.SerialKeyLayoutViewColumn.OptionsColumn.ReadOnly = True
        Me.SerialKeyLayoutViewColumn.OptionsFilter.AllowAutoFilter = False
        Me.SerialKeyLayoutViewColumn.OptionsFilter.AllowFilter = False
        '
        'layoutViewField_LayoutViewColumn1_7
        '
        Me.layoutViewField_LayoutViewColumn1_7.EditorPreferredWidth = 168
        Me.layoutViewField_LayoutViewColumn1_7.Location = New System.Drawing.Point(0, 62)
        Me.layoutViewField_LayoutViewColumn1_7.Name = "layoutViewField_LayoutViewColumn1_7"
        Me.layoutViewField_LayoutViewColumn1_7.Size = New System.Drawing.Size(172, 20)
        Me.layoutViewField_LayoutViewColumn1_7.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_7.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_7.TextVisible = False
        '
        'UninstallLayoutViewColumn
        '
        Me.UninstallLayoutViewColumn.Caption = "Desinstalar"
        Me.UninstallLayoutViewColumn.ColumnEdit = Me.UninstallRepositoryItemHyperLinkEdit
        Me.UninstallLayoutViewColumn.FieldName = "LayoutViewColumn1"
        Me.UninstallLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_9
        Me.UninstallLayoutViewColumn.Name = "UninstallLayoutViewColumn"
        Me.UninstallLayoutViewColumn.OptionsColumn.AllowMove = False
        Me.UninstallLayoutViewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.UninstallLayoutViewColumn.OptionsFilter.AllowAutoFilter = False
        Me.UninstallLayoutViewColumn.OptionsFilter.AllowFilter = False
        Me.UninstallLayoutViewColumn.UnboundExpression = "Iif([IsInstalled] == true And [SerialKey] == 'VERSION DEMO', 'Desinstalar' ,'' )"
        Me.UninstallLayoutViewColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'UninstallRepositoryItemHyperLinkEdit
        '
        Me.UninstallRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.UninstallRepositoryItemHyperLinkEdit.Name = "UninstallRepositoryItemHyperLinkEdit"
        '
        'layoutViewField_LayoutViewColumn1_9
        '
        Me.layoutViewField_LayoutViewColumn1_9.EditorPreferredWidth = 59
        Me.layoutViewField_LayoutViewColumn1_9.Location = New System.Drawing.Point(173, 42)
        Me.layoutViewField_LayoutViewColumn1_9.Name = "layoutViewField_LayoutViewColumn1_9"
        Me.layoutViewField_LayoutViewColumn1_9.Size = New System.Drawing.Size(63, 20)
        Me.layoutViewField_LayoutViewColumn1_9.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_9.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_9.TextVisible = False
        '
        'ExpirationDateLayoutViewColumn
        '
        Me.ExpirationDateLayoutViewColumn.Caption = "Expira"
        Me.ExpirationDateLayoutViewColumn.FieldName = "ExpirationDate"
        Me.ExpirationDateLayoutViewColumn.LayoutViewField = Me.layoutViewField_LayoutViewColumn1_10
        Me.ExpirationDateLayoutViewColumn.Name = "ExpirationDateLayoutViewColumn"
        Me.ExpirationDateLayoutViewColumn.OptionsColumn.AllowEdit = False
        Me.ExpirationDateLayoutViewColumn.OptionsColumn.AllowFocus = False
        Me.ExpirationDateLayoutViewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.ExpirationDateLayoutViewColumn.OptionsColumn.ReadOnly = True
        Me.ExpirationDateLayoutViewColumn.OptionsFilter.AllowAutoFilter = False
        Me.ExpirationDateLayoutViewColumn.OptionsFilter.AllowFilter = False
        '
        'layoutViewField_LayoutViewColumn1_10
        '
        Me.layoutViewField_LayoutViewColumn1_10.EditorPreferredWidth = 232
        Me.layoutViewField_LayoutViewColumn1_10.Location = New System.Drawing.Point(0, 82)
        Me.layoutViewField_LayoutViewColumn1_10.Name = "layoutViewField_LayoutViewColumn1_10"
        Me.layoutViewField_LayoutViewColumn1_10.Size = New System.Drawing.Size(236, 20)
        Me.layoutViewField_LayoutViewColumn1_10.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutViewField_LayoutViewColumn1_10.TextToControlDistance = 0
        Me.layoutViewField_LayoutViewColumn1_10.TextVisible = False
        '
        'LayoutViewCard1
        '
        Me.LayoutViewCard1.CustomizationFormText = "TemplateCard"
        Me.LayoutViewCard1.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutViewCard1.GroupBordersVisible = False
        Me.LayoutViewCard1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutViewField_LayoutViewColumn1, Me.layoutViewField_LayoutViewColumn1_1, Me.layoutViewField_LayoutViewColumn1_3, Me.layoutViewField_LayoutViewColumn1_4, Me.layoutViewField_LayoutViewColumn1_5, Me.layoutViewField_LayoutViewColumn1_6, Me.layoutViewField_LayoutViewColumn1_7, Me.layoutViewField_LayoutViewColumn1_8, Me.layoutViewField_LayoutViewColumn1_9, Me.layoutViewField_LayoutViewColumn1_10})
        Me.LayoutViewCard1.Name = "LayoutViewCard1"
        Me.LayoutViewCard1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutViewCard1.Text = "TemplateCard"
        '
        'InstallSatellitesXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SatellitesGridControl)
        Me.Name = "InstallSatellitesXtraUserControl"
        Me.Size = New System.Drawing.Size(685, 297)
        CType(Me.SatellitesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SatellitesLayoutView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AssemblyDescriptionRepositoryItemMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsInstalledRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegisterSerialKeyRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VerifyRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconRepositoryItemPictureEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoreInfoUrlRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UninstallRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutViewField_LayoutViewColumn1_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SatellitesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SatellitesLayoutView As DevExpress.XtraGrid.Views.Layout.LayoutView
    Friend WithEvents AssemblyNameLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents AssemblyDescriptionLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents ClassFullNameLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents IsInstalledLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents IsInstalledRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents VerifyLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents VerifyRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents IconLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents IconRepositoryItemPictureEdit As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents AssemblyDescriptionRepositoryItemMemoEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents MoreInfoUrlLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents MoreInfoUrlRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents SerialKeyLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents RegisterSerialKeyLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents RegisterSerialKeyRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents UninstallLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents UninstallRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ExpirationDateLayoutViewColumn As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents layoutViewField_LayoutViewColumn1 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_1 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_2 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_3 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_8 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_4 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_5 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_6 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_7 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_9 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents layoutViewField_LayoutViewColumn1_10 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewCard1 As DevExpress.XtraGrid.Views.Layout.LayoutViewCard

End Class
End Namespace
