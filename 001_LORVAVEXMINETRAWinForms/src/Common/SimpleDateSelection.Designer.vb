Namespace Common.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SimpleDateSelection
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.InstructionsLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.DateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.InstructionsLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OkLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CancelLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(380, 130)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Controls.Add(Me.InstructionsLabelControl)
        Me.LayoutControl1.Controls.Add(Me.DateEdit)
        Me.LayoutControl1.Controls.Add(Me.OkSimpleButton)
        Me.LayoutControl1.Controls.Add(Me.CancelSimpleButton)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.InstructionsLayoutControlItem, Me.DateLayoutControlItem, Me.OkLayoutControlItem, Me.CancelLayoutControlItem})
        '
        'InstructionsLabelControl
        '
        Me.InstructionsLabelControl.Name = "InstructionsLabelControl"
        Me.InstructionsLabelControl.Text = ""
        '
        'DateEdit
        '
        Me.DateEdit.Name = "DateEdit"
        Me.DateEdit.TabIndex = 1
        '
        'OkSimpleButton
        '
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.TabIndex = 2
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 22)
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.TabIndex = 3
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 22)
        '
        'InstructionsLayoutControlItem
        '
        Me.InstructionsLayoutControlItem.Name = "InstructionsLayoutControlItem"
        Me.InstructionsLayoutControlItem.Control = Me.InstructionsLabelControl
        Me.InstructionsLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.InstructionsLayoutControlItem.Size = New System.Drawing.Size(356, 17)
        Me.InstructionsLayoutControlItem.Text = ""
        Me.InstructionsLayoutControlItem.TextVisible = False
        '
        'DateLayoutControlItem
        '
        Me.DateLayoutControlItem.Name = "DateLayoutControlItem"
        Me.DateLayoutControlItem.Control = Me.DateEdit
        Me.DateLayoutControlItem.Location = New System.Drawing.Point(0, 17)
        Me.DateLayoutControlItem.Size = New System.Drawing.Size(356, 24)
        Me.DateLayoutControlItem.Text = "Fecha:"
        '
        'OkLayoutControlItem
        '
        Me.OkLayoutControlItem.Name = "OkLayoutControlItem"
        Me.OkLayoutControlItem.Control = Me.OkSimpleButton
        Me.OkLayoutControlItem.Location = New System.Drawing.Point(116, 80)
        Me.OkLayoutControlItem.Size = New System.Drawing.Size(120, 26)
        Me.OkLayoutControlItem.Text = ""
        Me.OkLayoutControlItem.TextVisible = False
        '
        'CancelLayoutControlItem
        '
        Me.CancelLayoutControlItem.Name = "CancelLayoutControlItem"
        Me.CancelLayoutControlItem.Control = Me.CancelSimpleButton
        Me.CancelLayoutControlItem.Location = New System.Drawing.Point(236, 80)
        Me.CancelLayoutControlItem.Size = New System.Drawing.Size(120, 26)
        Me.CancelLayoutControlItem.Text = ""
        Me.CancelLayoutControlItem.TextVisible = False
        '
        'SimpleDateSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 130)
        Me.Controls.Add(Me.LayoutControl1)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "SimpleDateSelection"
        Me.Text = "Fecha"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Public WithEvents InstructionsLabelControl As DevExpress.XtraEditors.LabelControl
    Public WithEvents DateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents InstructionsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents DateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OkLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CancelLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
