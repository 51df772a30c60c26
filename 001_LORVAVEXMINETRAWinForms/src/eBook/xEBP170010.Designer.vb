Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBP170010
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
        Me.LoadBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BooksGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BooksGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.HeaderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ConnectionLabel = New DevExpress.XtraEditors.LabelControl()
        Me.ConnectionLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.LoadBarButtonItem})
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
        Me.RibbonPageGroup1.ItemLinks.Add(Me.LoadBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'LoadBarButtonItem
        '
        Me.LoadBarButtonItem.Caption = "Consultar"
        Me.LoadBarButtonItem.Id = 20
        Me.LoadBarButtonItem.Name = "LoadBarButtonItem"
        '
        'BooksGridControl
        '
        Me.BooksGridControl.Name = "BooksGridControl"
        Me.BooksGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BooksGridControl.MainView = Me.BooksGridView
        Me.BooksGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BooksGridView})
        Me.BooksGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.BooksGridControl)
        '
        'BooksGridView
        '
        Me.BooksGridView.Name = "BooksGridView"
        Me.BooksGridView.GridControl = Me.BooksGridControl
        Me.BooksGridView.OptionsBehavior.Editable = False
        Me.BooksGridView.OptionsView.ShowGroupPanel = False
        '
        'HeaderPanelControl
        '
        Me.HeaderPanelControl.Name = "HeaderPanelControl"
        Me.HeaderPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanelControl.Size = New System.Drawing.Size(800, 36)
        Me.ClientPanel.Controls.Add(Me.HeaderPanelControl)
        '
        'ConnectionLabel
        '
        Me.ConnectionLabel.Name = "ConnectionLabel"
        Me.ConnectionLabel.Location = New System.Drawing.Point(8, 11)
        Me.ConnectionLabel.Text = "Conexión:"
        Me.HeaderPanelControl.Controls.Add(Me.ConnectionLabel)
        '
        'ConnectionLookUpEdit
        '
        Me.ConnectionLookUpEdit.Name = "ConnectionLookUpEdit"
        Me.ConnectionLookUpEdit.Location = New System.Drawing.Point(70, 8)
        Me.ConnectionLookUpEdit.Size = New System.Drawing.Size(400, 20)
        Me.HeaderPanelControl.Controls.Add(Me.ConnectionLookUpEdit)
        '
        'xEBP170010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xEBP170010"
        Me.Text = "Books de otro proyecto"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LoadBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BooksGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents BooksGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents HeaderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ConnectionLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ConnectionLookUpEdit As DevExpress.XtraEditors.LookUpEdit
End Class
End Namespace
