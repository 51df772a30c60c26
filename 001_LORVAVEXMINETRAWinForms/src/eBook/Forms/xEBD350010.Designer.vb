Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD350010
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
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.MenusGridControl = New DevExpress.XtraGrid.GridControl()
        Me.MenusGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MenuPropertyGrid = New System.Windows.Forms.PropertyGrid()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.SaveBarButtonItem})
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
        Me.RibbonPageGroup1.ItemLinks.Add(Me.EditBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 20
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 21
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 22
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'MenusGridControl
        '
        Me.MenusGridControl.Name = "MenusGridControl"
        Me.MenusGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenusGridControl.MainView = Me.MenusGridView
        Me.MenusGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MenusGridView})
        Me.MenusGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.MenusGridControl)
        '
        'MenusGridView
        '
        Me.MenusGridView.Name = "MenusGridView"
        Me.MenusGridView.GridControl = Me.MenusGridControl
        Me.MenusGridView.OptionsBehavior.Editable = False
        Me.MenusGridView.OptionsView.ShowGroupPanel = False
        '
        'MenuPropertyGrid
        '
        Me.MenuPropertyGrid.Name = "MenuPropertyGrid"
        Me.MenuPropertyGrid.Dock = System.Windows.Forms.DockStyle.Right
        Me.MenuPropertyGrid.Size = New System.Drawing.Size(300, 285)
        Me.MenuPropertyGrid.ToolbarVisible = False
        Me.MenuPropertyGrid.TabIndex = 1
        Me.ClientPanel.Controls.Add(Me.MenuPropertyGrid)
        '
        'xEBD350010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xEBD350010"
        Me.Text = "Menús visuales"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenusGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents MenusGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MenuPropertyGrid As System.Windows.Forms.PropertyGrid
End Class
End Namespace
