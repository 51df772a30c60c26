Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_Schedules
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
        Me.SchedulesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SchedulesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CodeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.SchedulesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SchedulesGridControl
        '
        Me.SchedulesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SchedulesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.SchedulesGridControl.MainView = Me.SchedulesGridView
        Me.SchedulesGridControl.Name = "SchedulesGridControl"
        Me.SchedulesGridControl.Size = New System.Drawing.Size(732, 416)
        Me.SchedulesGridControl.TabIndex = 0
        Me.SchedulesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SchedulesGridView})
        '
        'SchedulesGridView
        '
        Me.SchedulesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.CodeGridColumn, Me.NameGridColumn, Me.DescriptionGridColumn})
        Me.SchedulesGridView.GridControl = Me.SchedulesGridControl
        Me.SchedulesGridView.Name = "SchedulesGridView"
        Me.SchedulesGridView.OptionsBehavior.Editable = False
        Me.SchedulesGridView.OptionsBehavior.ReadOnly = True
        Me.SchedulesGridView.OptionsView.ShowGroupPanel = False
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "NUM_DOC"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 72
        '
        'CodeGridColumn
        '
        Me.CodeGridColumn.Caption = "Clave"
        Me.CodeGridColumn.FieldName = "CODE"
        Me.CodeGridColumn.Name = "CodeGridColumn"
        Me.CodeGridColumn.Visible = True
        Me.CodeGridColumn.VisibleIndex = 1
        Me.CodeGridColumn.Width = 210
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "NAME"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 2
        Me.NameGridColumn.Width = 210
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "DESCRIPTION"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 3
        Me.DescriptionGridColumn.Width = 215
        '
        'CTRL_Schedules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SchedulesGridControl)
        Me.Name = "CTRL_Schedules"
        Me.Size = New System.Drawing.Size(732, 416)
        CType(Me.SchedulesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SchedulesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents SchedulesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CodeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn

End Class
End Namespace
