Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xProducts
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.ProductsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ProductsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ProductsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductsGridControl
        '
        Me.ProductsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductsGridControl.MainView = Me.ProductsGridView
        Me.ProductsGridControl.Name = "ProductsGridControl"
        Me.ProductsGridControl.TabIndex = 0
        Me.ProductsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProductsGridView})
        '
        'ProductsGridView
        '
        Me.ProductsGridView.GridControl = Me.ProductsGridControl
        Me.ProductsGridView.Name = "ProductsGridView"
        Me.ProductsGridView.OptionsBehavior.Editable = False
        Me.ProductsGridView.OptionsView.ShowGroupPanel = False
        '
        'xProducts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.ProductsGridControl)
        Me.Name = "xProducts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Productos"
        CType(Me.ProductsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProductsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProductsGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
