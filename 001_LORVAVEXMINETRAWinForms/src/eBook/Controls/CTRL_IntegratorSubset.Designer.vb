Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_IntegratorSubset
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SubsetGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SubsetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SubsetKeyGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SubsetNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SubsetGridControl
        '
        Me.SubsetGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SubsetGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SubsetGridControl.MainView = Me.SubsetGridView
        Me.SubsetGridControl.Name = "SubsetGridControl"
        Me.SubsetGridControl.Size = New System.Drawing.Size(537, 344)
        Me.SubsetGridControl.TabIndex = 0
        Me.SubsetGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SubsetGridView})
        '
        'SubsetGridView
        '
        Me.SubsetGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SubsetKeyGridColumn, Me.SubsetNameGridColumn})
        Me.SubsetGridView.GridControl = Me.SubsetGridControl
        Me.SubsetGridView.Name = "SubsetGridView"
        Me.SubsetGridView.OptionsBehavior.Editable = False
        Me.SubsetGridView.OptionsBehavior.ReadOnly = True
        Me.SubsetGridView.OptionsFind.AlwaysVisible = True
        '
        'SubsetKeyGridColumn
        '
        Me.SubsetKeyGridColumn.Caption = "Clave"
        Me.SubsetKeyGridColumn.FieldName = "SubsetKey"
        Me.SubsetKeyGridColumn.Name = "SubsetKeyGridColumn"
        Me.SubsetKeyGridColumn.Visible = True
        Me.SubsetKeyGridColumn.VisibleIndex = 0
        Me.SubsetKeyGridColumn.Width = 434
        '
        'SubsetNameGridColumn
        '
        Me.SubsetNameGridColumn.Caption = "Nombre"
        Me.SubsetNameGridColumn.FieldName = "SubsetName"
        Me.SubsetNameGridColumn.Name = "SubsetNameGridColumn"
        Me.SubsetNameGridColumn.Visible = True
        Me.SubsetNameGridColumn.VisibleIndex = 1
        Me.SubsetNameGridColumn.Width = 1188
        '
        'CLS_IntegratorSubset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SubsetGridControl)
        Me.Name = "CLS_IntegratorSubset"
        Me.Size = New System.Drawing.Size(537, 344)
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SubsetGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SubsetGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SubsetKeyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SubsetNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
