Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class xPWC270010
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
        Dim superToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim toolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim toolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim toolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim toolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC270010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ResumnPBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PermisosMBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PermisosProyectosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UserGridControl = New DevExpress.XtraGrid.GridControl()
        Me.UserGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.InicialesGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LoginGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.JefeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.ExcelBarButtonItem, Me.FindBarButtonItem, Me.ResumnPBarButtonItem, Me.PermisosMBarButtonItem, Me.PermisosProyectosBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.UserGridControl)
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
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuracion de Usuarios"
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
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.LargeImageIndex = 0
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 2
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 1
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ResumnPBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PermisosMBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.PermisosProyectosBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Herramientas"
        '
        'ResumnPBarButtonItem
        '
        Me.ResumnPBarButtonItem.Caption = "Resumen de permisos"
        Me.ResumnPBarButtonItem.Id = 16
        Me.ResumnPBarButtonItem.LargeImageIndex = 8
        Me.ResumnPBarButtonItem.Name = "ResumnPBarButtonItem"
        '
        'PermisosMBarButtonItem
        '
        Me.PermisosMBarButtonItem.Caption = "Permisos de Menu"
        Me.PermisosMBarButtonItem.Id = 17
        Me.PermisosMBarButtonItem.LargeImageIndex = 9
        Me.PermisosMBarButtonItem.Name = "PermisosMBarButtonItem"
        '
        'PermisosProyectosBarButtonItem
        '
        Me.PermisosProyectosBarButtonItem.Caption = "Permisos de Proyectos"
        Me.PermisosProyectosBarButtonItem.Id = 18
        Me.PermisosProyectosBarButtonItem.LargeImageIndex = 10
        Me.PermisosProyectosBarButtonItem.Name = "PermisosProyectosBarButtonItem"
        toolTipTitleItem1.Text = "Permisos en Proyectos"
        toolTipItem1.LeftIndent = 6
        toolTipItem1.Text = "Muesta los proyectos de esta licencia y permite que especifique los permisos sobr" &
    "e estos proyectos."
        toolTipTitleItem2.LeftIndent = 6
        toolTipTitleItem2.Text = "Example Software"
        superToolTip1.Items.Add(toolTipTitleItem1)
        superToolTip1.Items.Add(toolTipItem1)
        superToolTip1.Items.Add(toolTipSeparatorItem1)
        superToolTip1.Items.Add(toolTipTitleItem2)
        Me.PermisosProyectosBarButtonItem.SuperTip = superToolTip1
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.FindBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Opciones"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Visualizar"
        Me.PreviewBarButtonItem.Id = 12
        Me.PreviewBarButtonItem.LargeImageIndex = 7
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'ExcelBarButtonItem
        '
        Me.ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExcelBarButtonItem.Id = 13
        Me.ExcelBarButtonItem.LargeImageIndex = 6
        Me.ExcelBarButtonItem.Name = "ExcelBarButtonItem"
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Buscar"
        Me.FindBarButtonItem.Id = 14
        Me.FindBarButtonItem.LargeImageIndex = 5
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'UserGridControl
        '
        Me.UserGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserGridControl.Location = New System.Drawing.Point(0, 0)
        Me.UserGridControl.MainView = Me.UserGridView
        Me.UserGridControl.MenuManager = Me.RibbonControl
        Me.UserGridControl.Name = "UserGridControl"
        Me.UserGridControl.Size = New System.Drawing.Size(782, 417)
        Me.UserGridControl.TabIndex = 0
        Me.UserGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.UserGridView})
        '
        'UserGridView
        '
        Me.UserGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.InicialesGridColumn, Me.LoginGridColumn, Me.NameGridColumn, Me.JefeGridColumn})
        Me.UserGridView.GridControl = Me.UserGridControl
        Me.UserGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por esa columna."
        Me.UserGridView.Name = "UserGridView"
        Me.UserGridView.OptionsBehavior.Editable = False
        Me.UserGridView.OptionsBehavior.ReadOnly = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "id"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'InicialesGridColumn
        '
        Me.InicialesGridColumn.Caption = "Iniciales"
        Me.InicialesGridColumn.FieldName = "inicpw"
        Me.InicialesGridColumn.Name = "InicialesGridColumn"
        Me.InicialesGridColumn.Visible = True
        Me.InicialesGridColumn.VisibleIndex = 1
        '
        'LoginGridColumn
        '
        Me.LoginGridColumn.Caption = "Usuario"
        Me.LoginGridColumn.FieldName = "login"
        Me.LoginGridColumn.Name = "LoginGridColumn"
        Me.LoginGridColumn.OptionsColumn.AllowEdit = False
        Me.LoginGridColumn.OptionsColumn.ReadOnly = True
        Me.LoginGridColumn.Visible = True
        Me.LoginGridColumn.VisibleIndex = 2
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "nombrepw"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.OptionsColumn.AllowEdit = False
        Me.NameGridColumn.OptionsColumn.ReadOnly = True
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 3
        '
        'JefeGridColumn
        '
        Me.JefeGridColumn.Caption = "Jefe"
        Me.JefeGridColumn.FieldName = "jefe"
        Me.JefeGridColumn.Name = "JefeGridColumn"
        Me.JefeGridColumn.OptionsColumn.AllowEdit = False
        Me.JefeGridColumn.OptionsColumn.ReadOnly = True
        Me.JefeGridColumn.Visible = True
        Me.JefeGridColumn.VisibleIndex = 4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Accountant 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Accountant 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Accountant 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "excelicon.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Contact.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Menu.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Money Box In.png")
        '
        'xPWC270010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC270010"
        Me.Text = "Configuracion de usuarios"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UserGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents UserGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LoginGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents JefeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ResumnPBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PermisosMBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PermisosProyectosBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InicialesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
