Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_IntegratorPages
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
        Me.PagesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PagesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ConfigurationKeyGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RelationTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PageTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReportKeyGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.PagesGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PagesGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PagesGridControl
        '
        Me.PagesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PagesGridControl.Location = New System.Drawing.Point(0, 0)
        Me.PagesGridControl.MainView = Me.PagesGridView
        Me.PagesGridControl.Name = "PagesGridControl"
        Me.PagesGridControl.Size = New System.Drawing.Size(673, 444)
        Me.PagesGridControl.TabIndex = 0
        Me.PagesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PagesGridView})
        '
        'PagesGridView
        '
        Me.PagesGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ConfigurationKeyGridColumn, Me.NameGridColumn, Me.DescriptionGridColumn, Me.PageTypeGridColumn, Me.RelationTypeGridColumn, Me.BookNameGridColumn, Me.ReportKeyGridColumn})
        Me.PagesGridView.GridControl = Me.PagesGridControl
        Me.PagesGridView.Name = "PagesGridView"
        Me.PagesGridView.OptionsBehavior.Editable = False
        Me.PagesGridView.OptionsBehavior.ReadOnly = True
        Me.PagesGridView.OptionsFind.AlwaysVisible = True
        '
        'ConfigurationKeyGridColumn
        '
        Me.ConfigurationKeyGridColumn.Caption = "Clave de integrador"
        Me.ConfigurationKeyGridColumn.FieldName = "ConfigurationKey"
        Me.ConfigurationKeyGridColumn.Name = "ConfigurationKeyGridColumn"
        Me.ConfigurationKeyGridColumn.Visible = True
        Me.ConfigurationKeyGridColumn.VisibleIndex = 0
        '
        'NameGridColumn
        '
        Me.NameGridColumn.Caption = "Nombre"
        Me.NameGridColumn.FieldName = "Name"
        Me.NameGridColumn.Name = "NameGridColumn"
        Me.NameGridColumn.Visible = True
        Me.NameGridColumn.VisibleIndex = 1
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "Description"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 2
        '
        'RelationTypeGridColumn
        '
        Me.RelationTypeGridColumn.Caption = "Tipo de relación"
        Me.RelationTypeGridColumn.FieldName = "RelationType"
        Me.RelationTypeGridColumn.Name = "RelationTypeGridColumn"
        Me.RelationTypeGridColumn.Visible = True
        Me.RelationTypeGridColumn.VisibleIndex = 4
        '
        'PageTypeGridColumn
        '
        Me.PageTypeGridColumn.Caption = "Tipo de página"
        Me.PageTypeGridColumn.FieldName = "PageType"
        Me.PageTypeGridColumn.Name = "PageTypeGridColumn"
        Me.PageTypeGridColumn.Visible = True
        Me.PageTypeGridColumn.VisibleIndex = 3
        '
        'BookNameGridColumn
        '
        Me.BookNameGridColumn.Caption = "Nombre del book"
        Me.BookNameGridColumn.FieldName = "BookName"
        Me.BookNameGridColumn.Name = "BookNameGridColumn"
        Me.BookNameGridColumn.Visible = True
        Me.BookNameGridColumn.VisibleIndex = 5
        '
        'ReportKeyGridColumn
        '
        Me.ReportKeyGridColumn.Caption = "Clave del reporte"
        Me.ReportKeyGridColumn.FieldName = "ReportKey"
        Me.ReportKeyGridColumn.Name = "ReportKeyGridColumn"
        Me.ReportKeyGridColumn.Visible = True
        Me.ReportKeyGridColumn.VisibleIndex = 6
        '
        'CTRL_IntegratorPages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PagesGridControl)
        Me.Name = "CTRL_IntegratorPages"
        Me.Size = New System.Drawing.Size(673, 444)
        CType(Me.PagesGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PagesGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PagesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PagesGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ConfigurationKeyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PageTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RelationTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BookNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReportKeyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
