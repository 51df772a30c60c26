<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRMP100010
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
        Me.ListGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ListGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.HeaderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.HotelLabel = New DevExpress.XtraEditors.LabelControl()
        Me.HotelLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.RefreshBarButtonItem.Caption = "Consultar"
        Me.RefreshBarButtonItem.Id = 20
        Me.RefreshBarButtonItem.Name = "RefreshBarButtonItem"
        '
        'ListGridControl
        '
        Me.ListGridControl.Name = "ListGridControl"
        Me.ListGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListGridControl.MainView = Me.ListGridView
        Me.ListGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ListGridView})
        Me.ListGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.ListGridControl)
        '
        'ListGridView
        '
        Me.ListGridView.Name = "ListGridView"
        Me.ListGridView.GridControl = Me.ListGridControl
        Me.ListGridView.OptionsBehavior.Editable = False
        Me.ListGridView.OptionsView.ShowGroupPanel = False
        '
        'HeaderPanelControl
        '
        Me.HeaderPanelControl.Name = "HeaderPanelControl"
        Me.HeaderPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanelControl.Size = New System.Drawing.Size(800, 36)
        Me.ClientPanel.Controls.Add(Me.HeaderPanelControl)
        '
        'HotelLabel
        '
        Me.HotelLabel.Name = "HotelLabel"
        Me.HotelLabel.Location = New System.Drawing.Point(8, 11)
        Me.HotelLabel.Text = "Hotel:"
        Me.HeaderPanelControl.Controls.Add(Me.HotelLabel)
        '
        'HotelLookUpEdit
        '
        Me.HotelLookUpEdit.Name = "HotelLookUpEdit"
        Me.HotelLookUpEdit.Location = New System.Drawing.Point(60, 8)
        Me.HotelLookUpEdit.Size = New System.Drawing.Size(320, 20)
        Me.HeaderPanelControl.Controls.Add(Me.HotelLookUpEdit)
        '
        'xCRMP100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xCRMP100010"
        Me.Text = "Compañías locales"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RefreshBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ListGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ListGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents HeaderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents HotelLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents HotelLookUpEdit As DevExpress.XtraEditors.LookUpEdit
End Class
