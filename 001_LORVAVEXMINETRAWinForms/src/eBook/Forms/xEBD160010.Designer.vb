Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD160010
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
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CatalogGridControl = New DevExpress.XtraGrid.GridControl()
        Me.CatalogGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CatalogPropertyGrid = New System.Windows.Forms.PropertyGrid()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.SaveBarButtonItem, Me.DeleteBarButtonItem})
        Me.RibbonControl.MaxItemId = 23
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Opciones"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AddBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 20
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 21
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 22
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'CatalogGridControl
        '
        Me.CatalogGridControl.Name = "CatalogGridControl"
        Me.CatalogGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CatalogGridControl.MainView = Me.CatalogGridView
        Me.CatalogGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CatalogGridView})
        Me.CatalogGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.CatalogGridControl)
        '
        'CatalogGridView
        '
        Me.CatalogGridView.Name = "CatalogGridView"
        Me.CatalogGridView.GridControl = Me.CatalogGridControl
        Me.CatalogGridView.OptionsBehavior.Editable = False
        Me.CatalogGridView.OptionsView.ShowGroupPanel = False
        '
        'CatalogPropertyGrid
        '
        Me.CatalogPropertyGrid.Name = "CatalogPropertyGrid"
        Me.CatalogPropertyGrid.Dock = System.Windows.Forms.DockStyle.Right
        Me.CatalogPropertyGrid.Size = New System.Drawing.Size(300, 285)
        Me.CatalogPropertyGrid.ToolbarVisible = False
        Me.CatalogPropertyGrid.TabIndex = 1
        Me.ClientPanel.Controls.Add(Me.CatalogPropertyGrid)
        '
        'xEBD160010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xEBD160010"
        Me.Text = "Catálogos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CatalogGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents CatalogGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CatalogPropertyGrid As System.Windows.Forms.PropertyGrid
End Class
End Namespace
