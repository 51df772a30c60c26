Imports DevExpress.XtraTreeList.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_Organigrama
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
        Me.TreeStructTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.FilterBarXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl()
        CType(Me.TreeStructTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeStructTreeList
        '
        Me.TreeStructTreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeStructTreeList.Location = New System.Drawing.Point(0, 29)
        Me.TreeStructTreeList.Name = "TreeStructTreeList"
        Me.TreeStructTreeList.OptionsBehavior.AutoPopulateColumns = False
        Me.TreeStructTreeList.OptionsBehavior.Editable = False
        Me.TreeStructTreeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.TreeStructTreeList.Size = New System.Drawing.Size(589, 336)
        Me.TreeStructTreeList.TabIndex = 8
        '
        'FilterBarXtraUserControl1
        '
        Me.FilterBarXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterBarXtraUserControl1.Location = New System.Drawing.Point(0, 0)
        Me.FilterBarXtraUserControl1.Name = "FilterBarXtraUserControl1"
        Me.FilterBarXtraUserControl1.SearchCaption = "Buscar"
        Me.FilterBarXtraUserControl1.Size = New System.Drawing.Size(589, 29)
        Me.FilterBarXtraUserControl1.TabIndex = 9
        '
        'CTRL_Organigrama
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeStructTreeList)
        Me.Controls.Add(Me.FilterBarXtraUserControl1)
        Me.Name = "CTRL_Organigrama"
        Me.Size = New System.Drawing.Size(589, 365)
        CType(Me.TreeStructTreeList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeStructTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents FilterBarXtraUserControl1 As LORVAVEX.MINETRA.WinForms.eBook.Controls.FilterBarXtraUserControl


End Class
