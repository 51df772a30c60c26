Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_BookCapture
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
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvSummatories = New System.Windows.Forms.DataGridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblDocumentInformation = New System.Windows.Forms.Label()
        Me.picEdit = New System.Windows.Forms.PictureBox()
        Me.txtNumDoc = New System.Windows.Forms.TextBox()
        Me.lblNumDoc = New System.Windows.Forms.Label()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        CType(Me.dgvSummatories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSummatories
        '
        Me.dgvSummatories.AllowUserToAddRows = False
        Me.dgvSummatories.AllowUserToDeleteRows = False
        Me.dgvSummatories.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgvSummatories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSummatories.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgvSummatories.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvSummatories.Location = New System.Drawing.Point(0, 133)
        Me.dgvSummatories.MinimumSize = New System.Drawing.Size(0, 25)
        Me.dgvSummatories.MultiSelect = False
        Me.dgvSummatories.Name = "dgvSummatories"
        Me.dgvSummatories.ReadOnly = True
        Me.dgvSummatories.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvSummatories.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSummatories.ShowEditingIcon = False
        Me.dgvSummatories.Size = New System.Drawing.Size(745, 25)
        Me.dgvSummatories.TabIndex = 3
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblDocumentInformation)
        Me.PanelControl1.Controls.Add(Me.picEdit)
        Me.PanelControl1.Controls.Add(Me.txtNumDoc)
        Me.PanelControl1.Controls.Add(Me.lblNumDoc)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(792, 31)
        Me.PanelControl1.TabIndex = 0
        '
        'lblDocumentInformation
        '
        Me.lblDocumentInformation.AutoSize = True
        Me.lblDocumentInformation.Location = New System.Drawing.Point(243, 3)
        Me.lblDocumentInformation.Name = "lblDocumentInformation"
        Me.lblDocumentInformation.Size = New System.Drawing.Size(0, 13)
        Me.lblDocumentInformation.TabIndex = 7
        '
        'picEdit
        '
        Me.picEdit.Image = My.Resources.Resources.edit_24_hot
        Me.picEdit.Location = New System.Drawing.Point(210, 5)
        Me.picEdit.Name = "picEdit"
        Me.picEdit.Size = New System.Drawing.Size(27, 25)
        Me.picEdit.TabIndex = 6
        Me.picEdit.TabStop = False
        Me.picEdit.Visible = False
        '
        'txtNumDoc
        '
        Me.txtNumDoc.Location = New System.Drawing.Point(148, 7)
        Me.txtNumDoc.Name = "txtNumDoc"
        Me.txtNumDoc.Size = New System.Drawing.Size(56, 21)
        Me.txtNumDoc.TabIndex = 4
        '
        'lblNumDoc
        '
        Me.lblNumDoc.AutoSize = True
        Me.lblNumDoc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumDoc.Location = New System.Drawing.Point(12, 10)
        Me.lblNumDoc.Name = "lblNumDoc"
        Me.lblNumDoc.Size = New System.Drawing.Size(137, 14)
        Me.lblNumDoc.TabIndex = 5
        Me.lblNumDoc.Text = "Número de Documento:"
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 31)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralLayoutControl.Root = Me.GeneralLayoutControlGroup
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(792, 548)
        Me.GeneralLayoutControl.TabIndex = 6
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'GeneralLayoutControlGroup
        '
        Me.GeneralLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.GeneralLayoutControlGroup.GroupBordersVisible = False
        Me.GeneralLayoutControlGroup.Name = "GeneralLayoutControlGroup"
        Me.GeneralLayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.GeneralLayoutControlGroup.Size = New System.Drawing.Size(792, 548)
        Me.GeneralLayoutControlGroup.TextVisible = False
        '
        'CTRL_BookCapture
        '
        Me.Controls.Add(Me.GeneralLayoutControl)
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "CTRL_BookCapture"
        Me.Size = New System.Drawing.Size(792, 579)
        CType(Me.dgvSummatories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.picEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvSummatories As DataGridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblDocumentInformation As Label
    Friend WithEvents picEdit As PictureBox
    Public WithEvents txtNumDoc As TextBox
    Friend WithEvents lblNumDoc As Label
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents dgvDetail As CLS_EBOOKCAPTURA_DATAGRIDVIEW
End Class
End Namespace
