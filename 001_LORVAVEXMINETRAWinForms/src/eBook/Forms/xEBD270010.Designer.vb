Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD270010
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
        Me.ButtonsPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NombreTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BookIdButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TipodeCicloComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CicloPropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Size = New System.Drawing.Size(320, 20)
        Me.ClaveTextEdit.TabIndex = 0
        Me.LayoutControl1.Controls.Add(Me.ClaveTextEdit)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ClaveTextEdit
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Text = "Clave:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(440, 24)
        '
        'NombreTextEdit
        '
        Me.NombreTextEdit.Name = "NombreTextEdit"
        Me.NombreTextEdit.Size = New System.Drawing.Size(320, 20)
        Me.NombreTextEdit.TabIndex = 1
        Me.LayoutControl1.Controls.Add(Me.NombreTextEdit)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.NombreTextEdit
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Text = "Nombre:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(440, 24)
        '
        'DescripcionTextEdit
        '
        Me.DescripcionTextEdit.Name = "DescripcionTextEdit"
        Me.DescripcionTextEdit.Size = New System.Drawing.Size(320, 20)
        Me.DescripcionTextEdit.TabIndex = 2
        Me.LayoutControl1.Controls.Add(Me.DescripcionTextEdit)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.DescripcionTextEdit
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Text = "Descripción:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(440, 24)
        '
        'BookIdButtonEdit
        '
        Me.BookIdButtonEdit.Name = "BookIdButtonEdit"
        Me.BookIdButtonEdit.Size = New System.Drawing.Size(320, 20)
        Me.BookIdButtonEdit.TabIndex = 3
        Me.LayoutControl1.Controls.Add(Me.BookIdButtonEdit)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.BookIdButtonEdit
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Text = "Book (F4):"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(440, 24)
        '
        'TipodeCicloComboBoxEdit
        '
        Me.TipodeCicloComboBoxEdit.Name = "TipodeCicloComboBoxEdit"
        Me.TipodeCicloComboBoxEdit.Size = New System.Drawing.Size(320, 20)
        Me.TipodeCicloComboBoxEdit.TabIndex = 4
        Me.LayoutControl1.Controls.Add(Me.TipodeCicloComboBoxEdit)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.TipodeCicloComboBoxEdit
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Text = "Tipo de ciclo:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(440, 24)
        '
        'CicloPropertyGrid
        '
        Me.CicloPropertyGrid.Name = "CicloPropertyGrid"
        Me.CicloPropertyGrid.Size = New System.Drawing.Size(320, 200)
        Me.CicloPropertyGrid.TabIndex = 5
        Me.CicloPropertyGrid.ToolbarVisible = False
        Me.LayoutControl1.Controls.Add(Me.CicloPropertyGrid)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.CicloPropertyGrid
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Text = "Opciones:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(440, 204)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6})
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.TabIndex = 0
        '
        'ButtonsPanelControl
        '
        Me.ButtonsPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanelControl.Name = "ButtonsPanelControl"
        Me.ButtonsPanelControl.Size = New System.Drawing.Size(460, 40)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Text = "Cancelar"
        Me.CancelSimpleButton.Location = New System.Drawing.Point(363, 8)
        Me.CancelSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonsPanelControl.Controls.Add(Me.CancelSimpleButton)
        Me.OkSimpleButton.Name = "OkSimpleButton"
        Me.OkSimpleButton.Text = "Aceptar"
        Me.OkSimpleButton.Location = New System.Drawing.Point(278, 8)
        Me.OkSimpleButton.Size = New System.Drawing.Size(80, 23)
        Me.OkSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonsPanelControl.Controls.Add(Me.OkSimpleButton)
        '
        'xEBD270010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 384)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.ButtonsPanelControl)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBD270010"
        Me.Text = "Ciclo de firmas"
        Me.LayoutControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ButtonsPanelControl As DevExpress.XtraEditors.PanelControl
    Public WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents NombreTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents DescripcionTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents BookIdButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents TipodeCicloComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Public WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents CicloPropertyGrid As System.Windows.Forms.PropertyGrid
    Public WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
