Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC280010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC280010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.UserListBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenuPermisonBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FindBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.PuestosGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PuestosGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ClaveGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PuestoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PuestosGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PuestosGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.PreviewBarButtonItem, Me.Export2ExcelBarButtonItem, Me.FindBarButtonItem, Me.UserListBarButtonItem, Me.MenuPermisonBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 16
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.PuestosGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 404)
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
        Me.RibbonPage1.Text = "Configuracion de puestos"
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
        Me.AddBarButtonItem.Caption = "Agregar "
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.LargeImageIndex = 5
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 7
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 6
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.ItemLinks.Add(Me.UserListBarButtonItem)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.MenuPermisonBarButtonItem)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Herramientas"
        '
        'UserListBarButtonItem
        '
        Me.UserListBarButtonItem.Caption = "Lista de Usuarios"
        Me.UserListBarButtonItem.Id = 14
        Me.UserListBarButtonItem.LargeImageIndex = 13
        Me.UserListBarButtonItem.Name = "UserListBarButtonItem"
        '
        'MenuPermisonBarButtonItem
        '
        Me.MenuPermisonBarButtonItem.Caption = "Permisos de Menu"
        Me.MenuPermisonBarButtonItem.Id = 15
        Me.MenuPermisonBarButtonItem.LargeImageIndex = 11
        Me.MenuPermisonBarButtonItem.Name = "MenuPermisonBarButtonItem"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.FindBarButtonItem)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Opciones"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista previa"
        Me.PreviewBarButtonItem.Id = 11
        Me.PreviewBarButtonItem.LargeImageIndex = 10
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a excel"
        Me.Export2ExcelBarButtonItem.Id = 12
        Me.Export2ExcelBarButtonItem.LargeImageIndex = 9
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'FindBarButtonItem
        '
        Me.FindBarButtonItem.Caption = "Buscar"
        Me.FindBarButtonItem.Id = 13
        Me.FindBarButtonItem.LargeImageIndex = 8
        Me.FindBarButtonItem.Name = "FindBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Group 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Group 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Group 6 Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Security 2 Add.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Security 2 Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Security 2 Rating.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Menu.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Group 2.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Group.png")
        '
        'PuestosGridControl
        '
        Me.PuestosGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PuestosGridControl.Location = New System.Drawing.Point(0, 0)
        Me.PuestosGridControl.MainView = Me.PuestosGridView
        Me.PuestosGridControl.MenuManager = Me.RibbonControl
        Me.PuestosGridControl.Name = "PuestosGridControl"
        Me.PuestosGridControl.Size = New System.Drawing.Size(782, 404)
        Me.PuestosGridControl.TabIndex = 0
        Me.PuestosGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PuestosGridView})
        '
        'PuestosGridView
        '
        Me.PuestosGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.ClaveGridColumn, Me.PuestoGridColumn})
        Me.PuestosGridView.GridControl = Me.PuestosGridControl
        Me.PuestosGridView.GroupPanelText = "Arrastre una columna aqui para agrupar el grid por esa columna."
        Me.PuestosGridView.Name = "PuestosGridView"
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "ID"
        Me.IdGridColumn.FieldName = "ID"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        '
        'ClaveGridColumn
        '
        Me.ClaveGridColumn.Caption = "Clave"
        Me.ClaveGridColumn.FieldName = "CVEPUESS"
        Me.ClaveGridColumn.Name = "ClaveGridColumn"
        Me.ClaveGridColumn.OptionsColumn.AllowEdit = False
        Me.ClaveGridColumn.OptionsColumn.ReadOnly = True
        Me.ClaveGridColumn.Visible = True
        Me.ClaveGridColumn.VisibleIndex = 1
        '
        'PuestoGridColumn
        '
        Me.PuestoGridColumn.Caption = "Puesto"
        Me.PuestoGridColumn.FieldName = "DESPUESS"
        Me.PuestoGridColumn.Name = "PuestoGridColumn"
        Me.PuestoGridColumn.OptionsColumn.AllowEdit = False
        Me.PuestoGridColumn.OptionsColumn.ReadOnly = True
        Me.PuestoGridColumn.Visible = True
        Me.PuestoGridColumn.VisibleIndex = 2
        '
        'xPWC280010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xPWC280010"
        Me.Text = "Configuracion de puestos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PuestosGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PuestosGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PuestosGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PuestosGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClaveGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PuestoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FindBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents UserListBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenuPermisonBarButtonItem As DevExpress.XtraBars.BarButtonItem
End Class
End Namespace
