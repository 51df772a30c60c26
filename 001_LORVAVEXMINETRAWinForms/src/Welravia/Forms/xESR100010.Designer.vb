Namespace Welravia.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESR100010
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
        Me.QueryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BitacoraGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BitacoraGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FilterPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.InitialDateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.InitialDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.FinalDateLabel = New DevExpress.XtraEditors.LabelControl()
        Me.FinalDateEdit = New DevExpress.XtraEditors.DateEdit()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.QueryBarButtonItem})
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
        Me.RibbonPageGroup1.ItemLinks.Add(Me.QueryBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "General"
        '
        'QueryBarButtonItem
        '
        Me.QueryBarButtonItem.Caption = "Consultar"
        Me.QueryBarButtonItem.Id = 20
        Me.QueryBarButtonItem.Name = "QueryBarButtonItem"
        '
        'BitacoraGridControl
        '
        Me.BitacoraGridControl.Name = "BitacoraGridControl"
        Me.BitacoraGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BitacoraGridControl.MainView = Me.BitacoraGridView
        Me.BitacoraGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BitacoraGridView})
        Me.BitacoraGridControl.TabIndex = 0
        Me.ClientPanel.Controls.Add(Me.BitacoraGridControl)
        '
        'BitacoraGridView
        '
        Me.BitacoraGridView.Name = "BitacoraGridView"
        Me.BitacoraGridView.GridControl = Me.BitacoraGridControl
        Me.BitacoraGridView.OptionsBehavior.Editable = False
        Me.BitacoraGridView.OptionsView.ShowGroupPanel = False
        '
        'FilterPanelControl
        '
        Me.FilterPanelControl.Name = "FilterPanelControl"
        Me.FilterPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterPanelControl.Size = New System.Drawing.Size(800, 36)
        Me.ClientPanel.Controls.Add(Me.FilterPanelControl)
        '
        'InitialDateLabel
        '
        Me.InitialDateLabel.Name = "InitialDateLabel"
        Me.InitialDateLabel.Location = New System.Drawing.Point(8, 11)
        Me.InitialDateLabel.Text = "Del:"
        Me.FilterPanelControl.Controls.Add(Me.InitialDateLabel)
        '
        'InitialDateEdit
        '
        Me.InitialDateEdit.Name = "InitialDateEdit"
        Me.InitialDateEdit.Location = New System.Drawing.Point(40, 8)
        Me.InitialDateEdit.Size = New System.Drawing.Size(110, 20)
        Me.InitialDateEdit.TabIndex = 0
        Me.FilterPanelControl.Controls.Add(Me.InitialDateEdit)
        '
        'FinalDateLabel
        '
        Me.FinalDateLabel.Name = "FinalDateLabel"
        Me.FinalDateLabel.Location = New System.Drawing.Point(160, 11)
        Me.FinalDateLabel.Text = "Al:"
        Me.FilterPanelControl.Controls.Add(Me.FinalDateLabel)
        '
        'FinalDateEdit
        '
        Me.FinalDateEdit.Name = "FinalDateEdit"
        Me.FinalDateEdit.Location = New System.Drawing.Point(185, 8)
        Me.FinalDateEdit.Size = New System.Drawing.Size(110, 20)
        Me.FinalDateEdit.TabIndex = 1
        Me.FilterPanelControl.Controls.Add(Me.FinalDateEdit)
        '
        'xESR100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Name = "xESR100010"
        Me.Text = "Bitácora"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents QueryBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BitacoraGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents BitacoraGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FilterPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents InitialDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents InitialDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents FinalDateLabel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FinalDateEdit As DevExpress.XtraEditors.DateEdit
End Class
End Namespace
