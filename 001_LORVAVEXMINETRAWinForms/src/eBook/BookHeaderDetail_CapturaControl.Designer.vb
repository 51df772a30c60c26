Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    ''' <summary>
    ''' The voucher bar (folio, lookup, new, delete, print, invoice), the header editors, the detail
    ''' editors with their line buttons, the grid of captured lines and the charge/credit totals.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblNumDocto = New DevExpress.XtraEditors.LabelControl()
        Me.txtNumAgrupacion = New DevExpress.XtraEditors.TextEdit()
        Me.lblAvisoPeriodo = New System.Windows.Forms.Label()
        Me.PanelBtnsEnc = New DevExpress.XtraEditors.PanelControl()
        Me.btnNuevo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBuscar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBorrar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImprimir = New DevExpress.XtraEditors.SimpleButton()
        Me.btnZalrevik = New DevExpress.XtraEditors.SimpleButton()
        Me.btnXMLzalrevik = New DevExpress.XtraEditors.SimpleButton()
        Me.TransferSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ClientXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.GroupControl_ENC = New DevExpress.XtraEditors.GroupControl()
        Me.HeaderXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.GroupControl_DET = New DevExpress.XtraEditors.GroupControl()
        Me.DetailXtraScrollableControl = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.PanelBtnsDet = New DevExpress.XtraEditors.PanelControl()
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.DataGridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSumCargos = New System.Windows.Forms.Label()
        Me.txtSumCargos = New DevExpress.XtraEditors.SpinEdit()
        Me.lblSumAbonos = New System.Windows.Forms.Label()
        Me.txtSumAbonos = New DevExpress.XtraEditors.SpinEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DiferenciaTextBox = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GroupControl_ENC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl_DET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelBtnsEnc)
        Me.PanelControl2.Controls.Add(Me.lblAvisoPeriodo)
        Me.PanelControl2.Controls.Add(Me.txtNumAgrupacion)
        Me.PanelControl2.Controls.Add(Me.lblNumDocto)
        Me.PanelControl2.Controls.Add(Me.lblTitulo)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(779, 64)
        Me.PanelControl2.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.Location = New System.Drawing.Point(6, 6)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Text = "Captura de Book"
        '
        'lblNumDocto
        '
        Me.lblNumDocto.Location = New System.Drawing.Point(6, 36)
        Me.lblNumDocto.Name = "lblNumDocto"
        Me.lblNumDocto.Size = New System.Drawing.Size(70, 13)
        Me.lblNumDocto.Text = "# Agrupación:"
        '
        'txtNumAgrupacion
        '
        Me.txtNumAgrupacion.Location = New System.Drawing.Point(82, 33)
        Me.txtNumAgrupacion.Name = "txtNumAgrupacion"
        Me.txtNumAgrupacion.Size = New System.Drawing.Size(100, 20)
        Me.txtNumAgrupacion.TabIndex = 0
        '
        'lblAvisoPeriodo
        '
        Me.lblAvisoPeriodo.AutoSize = True
        Me.lblAvisoPeriodo.ForeColor = System.Drawing.Color.Red
        Me.lblAvisoPeriodo.Location = New System.Drawing.Point(190, 36)
        Me.lblAvisoPeriodo.Name = "lblAvisoPeriodo"
        '
        'PanelBtnsEnc
        '
        Me.PanelBtnsEnc.Controls.Add(Me.TransferSimpleButton)
        Me.PanelBtnsEnc.Controls.Add(Me.btnXMLzalrevik)
        Me.PanelBtnsEnc.Controls.Add(Me.btnImprimir)
        Me.PanelBtnsEnc.Controls.Add(Me.btnBorrar)
        Me.PanelBtnsEnc.Controls.Add(Me.btnBuscar)
        Me.PanelBtnsEnc.Controls.Add(Me.btnNuevo)
        Me.PanelBtnsEnc.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBtnsEnc.Location = New System.Drawing.Point(409, 0)
        Me.PanelBtnsEnc.Name = "PanelBtnsEnc"
        Me.PanelBtnsEnc.Size = New System.Drawing.Size(370, 64)
        Me.PanelBtnsEnc.TabIndex = 1
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(5, 5)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(55, 23)
        Me.btnNuevo.TabIndex = 0
        Me.btnNuevo.Text = "Nuevo"
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(65, 5)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(55, 23)
        Me.btnBuscar.TabIndex = 1
        Me.btnBuscar.Text = "Buscar"
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(125, 5)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(55, 23)
        Me.btnBorrar.TabIndex = 2
        Me.btnBorrar.Text = "Borrar"
        '
        'btnImprimir
        '
        Me.btnImprimir.Location = New System.Drawing.Point(185, 5)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(55, 23)
        Me.btnImprimir.TabIndex = 3
        Me.btnImprimir.Text = "Imprimir"
        '
        'btnXMLzalrevik
        '
        Me.btnXMLzalrevik.Location = New System.Drawing.Point(245, 5)
        Me.btnXMLzalrevik.Name = "btnXMLzalrevik"
        Me.btnXMLzalrevik.Size = New System.Drawing.Size(55, 23)
        Me.btnXMLzalrevik.TabIndex = 4
        Me.btnXMLzalrevik.Text = "XML"
        Me.btnXMLzalrevik.Visible = False
        '
        'TransferSimpleButton
        '
        Me.TransferSimpleButton.Location = New System.Drawing.Point(5, 34)
        Me.TransferSimpleButton.Name = "TransferSimpleButton"
        Me.TransferSimpleButton.Size = New System.Drawing.Size(115, 23)
        Me.TransferSimpleButton.TabIndex = 5
        Me.TransferSimpleButton.Text = "Transferencias"
        Me.TransferSimpleButton.Visible = False
        '
        'ClientXtraScrollableControl
        '
        Me.ClientXtraScrollableControl.Controls.Add(Me.GroupControl3)
        Me.ClientXtraScrollableControl.Controls.Add(Me.PanelControl1)
        Me.ClientXtraScrollableControl.Controls.Add(Me.GroupControl_DET)
        Me.ClientXtraScrollableControl.Controls.Add(Me.GroupControl_ENC)
        Me.ClientXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientXtraScrollableControl.Location = New System.Drawing.Point(0, 64)
        Me.ClientXtraScrollableControl.Name = "ClientXtraScrollableControl"
        Me.ClientXtraScrollableControl.Size = New System.Drawing.Size(779, 358)
        Me.ClientXtraScrollableControl.TabIndex = 1
        '
        'GroupControl_ENC
        '
        Me.GroupControl_ENC.Controls.Add(Me.HeaderXtraScrollableControl)
        Me.GroupControl_ENC.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_ENC.Name = "GroupControl_ENC"
        Me.GroupControl_ENC.Size = New System.Drawing.Size(779, 90)
        Me.GroupControl_ENC.TabIndex = 0
        Me.GroupControl_ENC.Text = "Encabezado"
        '
        'HeaderXtraScrollableControl
        '
        Me.HeaderXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderXtraScrollableControl.Name = "HeaderXtraScrollableControl"
        Me.HeaderXtraScrollableControl.TabIndex = 0
        '
        'GroupControl_DET
        '
        Me.GroupControl_DET.Controls.Add(Me.DetailXtraScrollableControl)
        Me.GroupControl_DET.Controls.Add(Me.PanelBtnsDet)
        Me.GroupControl_DET.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl_DET.Name = "GroupControl_DET"
        Me.GroupControl_DET.Size = New System.Drawing.Size(779, 110)
        Me.GroupControl_DET.TabIndex = 1
        Me.GroupControl_DET.Text = "Detalle"
        '
        'DetailXtraScrollableControl
        '
        Me.DetailXtraScrollableControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailXtraScrollableControl.Name = "DetailXtraScrollableControl"
        Me.DetailXtraScrollableControl.TabIndex = 0
        '
        'PanelBtnsDet
        '
        Me.PanelBtnsDet.Controls.Add(Me.btnZalrevik)
        Me.PanelBtnsDet.Controls.Add(Me.btnDelete)
        Me.PanelBtnsDet.Controls.Add(Me.btnEdit)
        Me.PanelBtnsDet.Controls.Add(Me.btnAdd)
        Me.PanelBtnsDet.Controls.Add(Me.btnNew)
        Me.PanelBtnsDet.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelBtnsDet.Name = "PanelBtnsDet"
        Me.PanelBtnsDet.Size = New System.Drawing.Size(130, 90)
        Me.PanelBtnsDet.TabIndex = 1
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(5, 5)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(58, 23)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "Limpiar"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(67, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(58, 23)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Agregar"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(5, 33)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(58, 23)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "Editar"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(67, 33)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(58, 23)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Quitar"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.DataGridControl)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Partidas"
        '
        'DataGridControl
        '
        Me.DataGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridControl.MainView = Me.GridView1
        Me.DataGridControl.Name = "DataGridControl"
        Me.DataGridControl.TabIndex = 0
        Me.DataGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.DataGridControl
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.DiferenciaTextBox)
        Me.PanelControl1.Controls.Add(Me.Label2)
        Me.PanelControl1.Controls.Add(Me.txtSumAbonos)
        Me.PanelControl1.Controls.Add(Me.lblSumAbonos)
        Me.PanelControl1.Controls.Add(Me.txtSumCargos)
        Me.PanelControl1.Controls.Add(Me.lblSumCargos)
        Me.PanelControl1.Controls.Add(Me.Label1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(779, 32)
        Me.PanelControl1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "RESUMEN"
        '
        'lblSumCargos
        '
        Me.lblSumCargos.AutoSize = True
        Me.lblSumCargos.Location = New System.Drawing.Point(90, 9)
        Me.lblSumCargos.Name = "lblSumCargos"
        Me.lblSumCargos.Text = "Cargos"
        '
        'txtSumCargos
        '
        Me.txtSumCargos.Location = New System.Drawing.Point(160, 6)
        Me.txtSumCargos.Name = "txtSumCargos"
        Me.txtSumCargos.Properties.ReadOnly = True
        Me.txtSumCargos.Size = New System.Drawing.Size(110, 20)
        Me.txtSumCargos.TabIndex = 0
        '
        'lblSumAbonos
        '
        Me.lblSumAbonos.AutoSize = True
        Me.lblSumAbonos.Location = New System.Drawing.Point(290, 9)
        Me.lblSumAbonos.Name = "lblSumAbonos"
        Me.lblSumAbonos.Text = "Abonos"
        '
        'txtSumAbonos
        '
        Me.txtSumAbonos.Location = New System.Drawing.Point(360, 6)
        Me.txtSumAbonos.Name = "txtSumAbonos"
        Me.txtSumAbonos.Properties.ReadOnly = True
        Me.txtSumAbonos.Size = New System.Drawing.Size(110, 20)
        Me.txtSumAbonos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(490, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Diferencia"
        '
        'DiferenciaTextBox
        '
        Me.DiferenciaTextBox.Location = New System.Drawing.Point(560, 6)
        Me.DiferenciaTextBox.Name = "DiferenciaTextBox"
        Me.DiferenciaTextBox.Properties.ReadOnly = True
        Me.DiferenciaTextBox.Size = New System.Drawing.Size(110, 20)
        Me.DiferenciaTextBox.TabIndex = 2
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.btnRegresar)
        Me.PanelControl7.Controls.Add(Me.btnSave)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(779, 32)
        Me.PanelControl7.TabIndex = 2
        Me.PanelControl7.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(5, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Grabar"
        '
        'btnRegresar
        '
        Me.btnRegresar.Location = New System.Drawing.Point(85, 5)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(75, 23)
        Me.btnRegresar.TabIndex = 1
        Me.btnRegresar.Text = "Regresar"
        '
        'btnZalrevik
        '
        Me.btnZalrevik.Location = New System.Drawing.Point(5, 61)
        Me.btnZalrevik.Name = "btnZalrevik"
        Me.btnZalrevik.Size = New System.Drawing.Size(120, 23)
        Me.btnZalrevik.TabIndex = 4
        Me.btnZalrevik.Text = "Factura (UUID)"
        '
        'BookHeaderDetail_CapturaControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ClientXtraScrollableControl)
        Me.Controls.Add(Me.PanelControl7)
        Me.Controls.Add(Me.PanelControl2)
        Me.Name = "BookHeaderDetail_CapturaControl"
        Me.Size = New System.Drawing.Size(779, 422)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.GroupControl_ENC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl_DET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
