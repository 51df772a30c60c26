Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_Processes
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_Processes))
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ProcessGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ProcessGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ProcessGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProcessGridControl
        '
        Me.ProcessGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessGridControl.Location = New System.Drawing.Point(0, 0)
        Me.ProcessGridControl.MainView = Me.ProcessGridView
        Me.ProcessGridControl.Name = "ProcessGridControl"
        Me.ProcessGridControl.Size = New System.Drawing.Size(776, 591)
        Me.ProcessGridControl.TabIndex = 0
        Me.ProcessGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ProcessGridView})
        '
        'ProcessGridView
        '
        Me.ProcessGridView.GridControl = Me.ProcessGridControl
        Me.ProcessGridView.Name = "ProcessGridView"
        Me.ProcessGridView.OptionsBehavior.Editable = False
        '
        'CTRL_Processes
        '
        Me.Controls.Add(Me.ProcessGridControl)
        Me.Name = "CTRL_Processes"
        Me.Size = New System.Drawing.Size(776, 591)
        CType(Me.ProcessGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents ProcessGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ProcessGridView As DevExpress.XtraGrid.Views.Grid.GridView

End Class
End Namespace
