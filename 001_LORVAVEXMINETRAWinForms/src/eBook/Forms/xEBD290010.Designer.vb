Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD290010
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
        Me.OrdenJerarquicoSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PasoFlujoTrabajoLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FiltroButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DirDigitalizadorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActivarFirmaCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActivarCancelarCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActivarDescartarCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActivarAnticiparCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActivarSustitucionCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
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
        'OrdenJerarquicoSpinEdit
        '
        Me.OrdenJerarquicoSpinEdit.Name = "OrdenJerarquicoSpinEdit"
        Me.OrdenJerarquicoSpinEdit.Size = New System.Drawing.Size(320, 20)
        Me.OrdenJerarquicoSpinEdit.TabIndex = 3
        Me.LayoutControl1.Controls.Add(Me.OrdenJerarquicoSpinEdit)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.OrdenJerarquicoSpinEdit
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Text = "Orden jerárquico:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(440, 24)
        '
        'PasoFlujoTrabajoLookUpEdit
        '
        Me.PasoFlujoTrabajoLookUpEdit.Name = "PasoFlujoTrabajoLookUpEdit"
        Me.PasoFlujoTrabajoLookUpEdit.Size = New System.Drawing.Size(320, 20)
        Me.PasoFlujoTrabajoLookUpEdit.TabIndex = 4
        Me.LayoutControl1.Controls.Add(Me.PasoFlujoTrabajoLookUpEdit)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.PasoFlujoTrabajoLookUpEdit
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Text = "Paso del flujo:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(440, 24)
        '
        'FiltroButtonEdit
        '
        Me.FiltroButtonEdit.Name = "FiltroButtonEdit"
        Me.FiltroButtonEdit.Size = New System.Drawing.Size(320, 20)
        Me.FiltroButtonEdit.TabIndex = 5
        Me.LayoutControl1.Controls.Add(Me.FiltroButtonEdit)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.FiltroButtonEdit
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Text = "Filtro:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(440, 24)
        '
        'DirDigitalizadorTextEdit
        '
        Me.DirDigitalizadorTextEdit.Name = "DirDigitalizadorTextEdit"
        Me.DirDigitalizadorTextEdit.Size = New System.Drawing.Size(320, 20)
        Me.DirDigitalizadorTextEdit.TabIndex = 6
        Me.LayoutControl1.Controls.Add(Me.DirDigitalizadorTextEdit)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.DirDigitalizadorTextEdit
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Text = "Dir. digitalizador:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(440, 24)
        '
        'ActivarFirmaCheckEdit
        '
        Me.ActivarFirmaCheckEdit.Name = "ActivarFirmaCheckEdit"
        Me.ActivarFirmaCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.ActivarFirmaCheckEdit.TabIndex = 7
        Me.ActivarFirmaCheckEdit.Properties.Caption = "Firmar"
        Me.LayoutControl1.Controls.Add(Me.ActivarFirmaCheckEdit)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ActivarFirmaCheckEdit
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Text = ""
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(440, 24)
        '
        'ActivarCancelarCheckEdit
        '
        Me.ActivarCancelarCheckEdit.Name = "ActivarCancelarCheckEdit"
        Me.ActivarCancelarCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.ActivarCancelarCheckEdit.TabIndex = 8
        Me.ActivarCancelarCheckEdit.Properties.Caption = "Cancelar"
        Me.LayoutControl1.Controls.Add(Me.ActivarCancelarCheckEdit)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ActivarCancelarCheckEdit
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Text = ""
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(440, 24)
        '
        'ActivarDescartarCheckEdit
        '
        Me.ActivarDescartarCheckEdit.Name = "ActivarDescartarCheckEdit"
        Me.ActivarDescartarCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.ActivarDescartarCheckEdit.TabIndex = 9
        Me.ActivarDescartarCheckEdit.Properties.Caption = "Descartar"
        Me.LayoutControl1.Controls.Add(Me.ActivarDescartarCheckEdit)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ActivarDescartarCheckEdit
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Text = ""
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(440, 24)
        '
        'ActivarAnticiparCheckEdit
        '
        Me.ActivarAnticiparCheckEdit.Name = "ActivarAnticiparCheckEdit"
        Me.ActivarAnticiparCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.ActivarAnticiparCheckEdit.TabIndex = 10
        Me.ActivarAnticiparCheckEdit.Properties.Caption = "Anticipar"
        Me.LayoutControl1.Controls.Add(Me.ActivarAnticiparCheckEdit)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ActivarAnticiparCheckEdit
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Text = ""
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(440, 24)
        '
        'ActivarSustitucionCheckEdit
        '
        Me.ActivarSustitucionCheckEdit.Name = "ActivarSustitucionCheckEdit"
        Me.ActivarSustitucionCheckEdit.Size = New System.Drawing.Size(320, 20)
        Me.ActivarSustitucionCheckEdit.TabIndex = 11
        Me.ActivarSustitucionCheckEdit.Properties.Caption = "Sustituir"
        Me.LayoutControl1.Controls.Add(Me.ActivarSustitucionCheckEdit)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ActivarSustitucionCheckEdit
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Text = ""
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(440, 24)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12})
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
        'xEBD290010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 348)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.ButtonsPanelControl)
        Me.AcceptButton = Me.OkSimpleButton
        Me.CancelButton = Me.CancelSimpleButton
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "xEBD290010"
        Me.Text = "Grupo firmante"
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
    Public WithEvents OrdenJerarquicoSpinEdit As DevExpress.XtraEditors.SpinEdit
    Public WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents PasoFlujoTrabajoLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Public WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents FiltroButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Public WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents DirDigitalizadorTextEdit As DevExpress.XtraEditors.TextEdit
    Public WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ActivarFirmaCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ActivarCancelarCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ActivarDescartarCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ActivarAnticiparCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents ActivarSustitucionCheckEdit As DevExpress.XtraEditors.CheckEdit
    Public WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OkSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
