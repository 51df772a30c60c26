Namespace ABCP.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_Inbox
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.MessagesGridControl = New DevExpress.XtraGrid.GridControl()
        Me.MessagesGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SuspendLayout()
        '
        'MessagesGridControl
        '
        Me.MessagesGridControl.Name = "MessagesGridControl"
        Me.MessagesGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessagesGridControl.MainView = Me.MessagesGridView
        Me.MessagesGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MessagesGridView})
        Me.MessagesGridControl.TabIndex = 0
        '
        'MessagesGridView
        '
        Me.MessagesGridView.Name = "MessagesGridView"
        Me.MessagesGridView.GridControl = Me.MessagesGridControl
        Me.MessagesGridView.OptionsBehavior.Editable = False
        Me.MessagesGridView.OptionsView.ShowGroupPanel = False
        '
        'CTRL_Inbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.MessagesGridControl)
        Me.Name = "CTRL_Inbox"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents MessagesGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents MessagesGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
