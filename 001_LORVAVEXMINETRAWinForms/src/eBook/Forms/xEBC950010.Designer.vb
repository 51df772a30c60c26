Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC950010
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
        Me.RefreshBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ContactsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ContactsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RefreshBarButtonItem})
        Me.RibbonControl.MaxItemId = 21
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
        Me.RibbonPageGroup1.ItemLinks.Add(Me.RefreshBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'RefreshBarButtonItem
        '
        Me.RefreshBarButtonItem.Caption = "Actualizar"
        Me.RefreshBarButtonItem.Id = 20
        Me.RefreshBarButtonItem.Name = "RefreshBarButtonItem"
        '
        'ContactsGridControl
        '
        Me.ContactsGridControl.Name = "ContactsGridControl"
        Me.ContactsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactsGridControl.MainView = Me.ContactsGridView
        Me.ContactsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ContactsGridView})
        Me.ContactsGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.ContactsGridControl)
        '
        'ContactsGridView
        '
        Me.ContactsGridView.Name = "ContactsGridView"
        Me.ContactsGridView.GridControl = Me.ContactsGridControl
        Me.ContactsGridView.OptionsBehavior.Editable = False
        Me.ContactsGridView.OptionsView.ShowGroupPanel = False
        '
        'xEBC950010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xEBC950010"
        Me.Text = "Directorio de contactos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RefreshBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ContactsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ContactsGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
