Namespace eBook.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_SeguimientoEmpresas
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.ClientGridViewDET = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ClientGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ClientGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ClientGridViewDET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClientGridViewDET
        '
        Me.ClientGridViewDET.GridControl = Me.ClientGridControl
        Me.ClientGridViewDET.Name = "ClientGridViewDET"
        Me.ClientGridViewDET.OptionsBehavior.Editable = False
        '
        'ClientGridControl
        '
        Me.ClientGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.ClientGridViewDET
        GridLevelNode1.RelationName = "Detalles"
        Me.ClientGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.ClientGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ClientGridControl.MainView = Me.ClientGridView
        Me.ClientGridControl.Name = "ClientGridControl"
        Me.ClientGridControl.Size = New System.Drawing.Size(719, 374)
        Me.ClientGridControl.TabIndex = 0
        Me.ClientGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ClientGridView, Me.ClientGridViewDET})
        '
        'ClientGridView
        '
        Me.ClientGridView.GridControl = Me.ClientGridControl
        Me.ClientGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.ClientGridView.Name = "ClientGridView"
        Me.ClientGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ClientGridView.OptionsBehavior.Editable = False
        Me.ClientGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ClientGridView.OptionsView.ColumnAutoWidth = False
        Me.ClientGridView.OptionsView.ShowFooter = True
        Me.ClientGridView.OptionsView.ShowViewCaption = True
        Me.ClientGridView.ViewCaption = "..."
        '
        'CTRL_SeguimientoEmpresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientGridControl)
        Me.Name = "CTRL_SeguimientoEmpresas"
        Me.Size = New System.Drawing.Size(719, 374)
        CType(Me.ClientGridViewDET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ClientGridControl As DevExpress.XtraGrid.GridControl
    Public WithEvents ClientGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents ClientGridViewDET As DevExpress.XtraGrid.Views.Grid.GridView

End Class
End Namespace
