Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD410010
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
        Me.ClavePasoTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NombreTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescripcionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OrdenDelPasoSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PermiteImportarDoctoCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DigitalizaParaFirmarCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OkSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClavePasoTextEdit
        '
        Me.ClavePasoTextEdit.Name = "ClavePasoTextEdit"
        Me.ClavePasoTextEdit.Size = New System.Drawing.Size(320, 20)
        Me.ClavePasoTextEdit.TabIndex = 0
        Me.LayoutControl1.Controls.Add(Me.ClavePasoTextEdit)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ClavePasoTextEdit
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
        'OrdenDelPasoSpinEdit
        '
        Me.OrdenDelPasoSpinEdit.Name = "OrdenDelPasoSpinEdit"
        Me.OrdenDelPasoSpinEdit.Size = New System.Drawing.Size(320, 20)
        Me.OrdenDelPasoSpinEdit.TabIndex = 3
        Me.LayoutControl1.Controls.Add(Me.OrdenDelPasoSpinEdit)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.OrdenDelPasoSpinEdit
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Text = "Orden del paso:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(440, 24)
        '
        'PermiteImportarDoctoCheckEdit
        '
        Me.PermiteImportarDoctoCheckEdit.Name = "PermiteImportarDoctoCheckEdit"
        Me.PermiteImportarDoctoCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.PermiteImportarDoctoCheckEdit.TabIndex = 4
        Me.PermiteImportarDoctoCheckEdit.Properties.Caption = "Permite importar documento"
        Me.LayoutControl1.Controls.Add(Me.PermiteImportarDoctoCheckEdit)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PermiteImportarDoctoCheckEdit
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Text = ""
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(440, 24)
        '
        'DigitalizaParaFirmarCheckEdit
        '
        Me.DigitalizaParaFirmarCheckEdit.Name = "DigitalizaParaFirmarCheckEdit"
        Me.DigitalizaParaFirmarCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.DigitalizaParaFirmarCheckEdit.TabIndex = 5
        Me.DigitalizaParaFirmarCheckEdit.Properties.Caption = "Digitaliza para firmar"
        Me.LayoutControl1.Controls.Add(Me.DigitalizaParaFirmarCheckEdit)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.DigitalizaParaFirmarCheckEdit
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Text = ""
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(440, 24)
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
        'xEBD410010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 204)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.ButtonsPanelControl)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBD410010"
        Me.Text = "Paso del flujo de trabajo"
        Me.LayoutControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ButtonsPanelControl As DevExpress.XtraEditors.PanelControl
    Public WithEvents ClavePasoTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents NombreTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents DescripcionTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents OrdenDelPasoSpinEdit As DevExpress.XtraEditors.SpinEdit
    Public WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents PermiteImportarDoctoCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents DigitalizaParaFirmarCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
