Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xPWC300010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC300010))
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
        Me.HeaderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.InicialesButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ProjectsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ProjectsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ProjectNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.VersionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.HelpRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.PrincipalRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ActualizarProyectosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HerramientasRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.BuscarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.VistaPreliminarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportarExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderPanelControl.SuspendLayout()
        CType(Me.InicialesButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ActualizarProyectosBarButtonItem, Me.BuscarBarButtonItem, Me.VistaPreliminarBarButtonItem, Me.ExportarExcelBarButtonItem, Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 14
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.PrincipalRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ProjectsGridControl)
        Me.ClientPanel.Controls.Add(Me.HeaderPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
        '
        'HeaderPanelControl
        '
        Me.HeaderPanelControl.Controls.Add(Me.InicialesButtonEdit)
        Me.HeaderPanelControl.Controls.Add(Me.LabelControl1)
        Me.HeaderPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanelControl.Name = "HeaderPanelControl"
        Me.HeaderPanelControl.Size = New System.Drawing.Size(780, 37)
        Me.HeaderPanelControl.TabIndex = 0
        '
        'InicialesButtonEdit
        '
        Me.InicialesButtonEdit.Location = New System.Drawing.Point(68, 8)
        Me.InicialesButtonEdit.MenuManager = Me.RibbonControl
        Me.InicialesButtonEdit.Name = "InicialesButtonEdit"
        Me.InicialesButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.InicialesButtonEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        CType(Me.InicialesButtonEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 4
        Me.InicialesButtonEdit.Properties.ReadOnly = True
        Me.InicialesButtonEdit.Size = New System.Drawing.Size(85, 20)
        Me.InicialesButtonEdit.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Location = New System.Drawing.Point(12, 11)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Iniciales:"
        '
        'ProjectsGridControl
        '
        Me.ProjectsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProjectsGridControl.Location = New System.Drawing.Point(0, 37)
        Me.ProjectsGridControl.MainView = Me.ProjectsGridView
        Me.ProjectsGridControl.Name = "ProjectsGridControl"
        Me.ProjectsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.HelpRepositoryItemLookUpEdit})
        Me.ProjectsGridControl.Size = New System.Drawing.Size(780, 380)
        Me.ProjectsGridControl.TabIndex = 11
        Me.ProjectsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProjectsGridView})
        '
        'ProjectsGridView
        '
        Me.ProjectsGridView.ActiveFilterEnabled = False
        Me.ProjectsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.ProjectNameGridColumn, Me.CodeGridColumn, Me.VersionGridColumn})
        Me.ProjectsGridView.GridControl = Me.ProjectsGridControl
        Me.ProjectsGridView.Name = "ProjectsGridView"
        Me.ProjectsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ProjectsGridView.OptionsBehavior.Editable = False
        Me.ProjectsGridView.OptionsCustomization.AllowFilter = False
        Me.ProjectsGridView.OptionsCustomization.AllowGroup = False
        Me.ProjectsGridView.OptionsCustomization.AllowSort = False
        Me.ProjectsGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.ProjectsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ProjectsGridView.OptionsView.ShowGroupPanel = False
        Me.ProjectsGridView.OptionsView.ShowViewCaption = True
        Me.ProjectsGridView.ViewCaption = "Seleccione un proyecto"
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'ProjectNameGridColumn
        '
        Me.ProjectNameGridColumn.Caption = "Nombre del proyecto"
        Me.ProjectNameGridColumn.FieldName = "ConfigurationName"
        Me.ProjectNameGridColumn.Name = "ProjectNameGridColumn"
        Me.ProjectNameGridColumn.OptionsColumn.AllowEdit = False
        Me.ProjectNameGridColumn.OptionsColumn.AllowFocus = False
        Me.ProjectNameGridColumn.OptionsColumn.ReadOnly = True
        Me.ProjectNameGridColumn.Visible = True
        Me.ProjectNameGridColumn.VisibleIndex = 1
        Me.ProjectNameGridColumn.Width = 250
        '
        'CodeGridColumn
        '
        Me.CodeGridColumn.Caption = "Clave"
        Me.CodeGridColumn.FieldName = "ProjectKey"
        Me.CodeGridColumn.Name = "CodeGridColumn"
        Me.CodeGridColumn.Visible = True
        Me.CodeGridColumn.VisibleIndex = 2
        '
        'VersionGridColumn
        '
        Me.VersionGridColumn.Caption = "Versión"
        Me.VersionGridColumn.FieldName = "Exe_Version"
        Me.VersionGridColumn.Name = "VersionGridColumn"
        Me.VersionGridColumn.Visible = True
        Me.VersionGridColumn.VisibleIndex = 3
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AllowFocused = False
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DisplayMember = "Event"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.ValueMember = "Id"
        '
        'HelpRepositoryItemLookUpEdit
        '
        Me.HelpRepositoryItemLookUpEdit.AutoHeight = False
        Me.HelpRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HelpRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", "Descripcion")})
        Me.HelpRepositoryItemLookUpEdit.Name = "HelpRepositoryItemLookUpEdit"
        Me.HelpRepositoryItemLookUpEdit.NullText = "[Selecciona una ayuda]"
        Me.HelpRepositoryItemLookUpEdit.ReadOnly = True
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Documents Refresh 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Save 2.png")
        '
        'PrincipalRibbonPage
        '
        Me.PrincipalRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.HerramientasRibbonPageGroup})
        Me.PrincipalRibbonPage.Name = "PrincipalRibbonPage"
        Me.PrincipalRibbonPage.Text = "Principal"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ActualizarProyectosBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'ActualizarProyectosBarButtonItem
        '
        Me.ActualizarProyectosBarButtonItem.Caption = "Actualizar Proyectos"
        Me.ActualizarProyectosBarButtonItem.Id = 9
        Me.ActualizarProyectosBarButtonItem.LargeImageIndex = 0
        Me.ActualizarProyectosBarButtonItem.Name = "ActualizarProyectosBarButtonItem"
        ToolTipTitleItem1.Text = "Actualizar Proyectos"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Se conecta a la base de datos de licenciamiento y trae la información actualizada" &
    " de los proyectos que pertenecen a esta licencia."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ActualizarProyectosBarButtonItem.SuperTip = SuperToolTip1
        '
        'HerramientasRibbonPageGroup
        '
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.BuscarBarButtonItem)
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.VistaPreliminarBarButtonItem)
        Me.HerramientasRibbonPageGroup.ItemLinks.Add(Me.ExportarExcelBarButtonItem)
        Me.HerramientasRibbonPageGroup.Name = "HerramientasRibbonPageGroup"
        Me.HerramientasRibbonPageGroup.Text = "Herramientas"
        '
        'BuscarBarButtonItem
        '
        Me.BuscarBarButtonItem.Caption = "Buscar"
        Me.BuscarBarButtonItem.Id = 10
        Me.BuscarBarButtonItem.LargeImageIndex = 3
        Me.BuscarBarButtonItem.Name = "BuscarBarButtonItem"
        ToolTipTitleItem3.Text = "Buscar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Activa el panel de búsqueda del grid de información de proyectos."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BuscarBarButtonItem.SuperTip = SuperToolTip2
        '
        'VistaPreliminarBarButtonItem
        '
        Me.VistaPreliminarBarButtonItem.Caption = "Vista Preliminar"
        Me.VistaPreliminarBarButtonItem.Id = 11
        Me.VistaPreliminarBarButtonItem.LargeImageIndex = 2
        Me.VistaPreliminarBarButtonItem.Name = "VistaPreliminarBarButtonItem"
        ToolTipTitleItem5.Text = "Vista Preliminar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Muestra una vista previa a la impresión con la imformación actual."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.VistaPreliminarBarButtonItem.SuperTip = SuperToolTip3
        '
        'ExportarExcelBarButtonItem
        '
        Me.ExportarExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportarExcelBarButtonItem.Id = 12
        Me.ExportarExcelBarButtonItem.LargeImageIndex = 1
        Me.ExportarExcelBarButtonItem.Name = "ExportarExcelBarButtonItem"
        ToolTipTitleItem7.Text = "Exportar Excel"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Exporta la vista actual del grid a una hoja de excel."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.ExportarExcelBarButtonItem.SuperTip = SuperToolTip4
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 13
        Me.SaveBarButtonItem.LargeImageIndex = 4
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem9.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guarda la configuración actual de los permisivos del usuario"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip5
        '
        'xPWC300010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xPWC300010"
        Me.Text = "PERMISOS DE LOS PROYECTOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderPanelControl.ResumeLayout(False)
        Me.HeaderPanelControl.PerformLayout()
        CType(Me.InicialesButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProjectsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProjectsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProjectsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProjectNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CodeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents VersionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents HelpRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents HeaderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents InicialesButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ActualizarProyectosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BuscarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents VistaPreliminarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportarExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrincipalRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents HerramientasRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
