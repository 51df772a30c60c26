Namespace eBook
Partial Class EC200020
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnGuardar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents saveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnGlobalVars As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTaskList2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTaskList2 As Label
    Friend WithEvents txtTaskList1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTaskList1 As Label
    Friend WithEvents lblFileLabel As Label
    Friend WithEvents txtReportexBloq As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblReportexBloq As Label
    Friend WithEvents txtProcOpc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblProcOpc As Label
    Friend WithEvents txtParamOpc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblParamOpc As Label
    Friend WithEvents txtParamOblig As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblParamOblig As Label
    Friend WithEvents lblNomBloq As Label
    Friend WithEvents txtNomBloq As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtFolioIni As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFolioIni As Label
    Friend WithEvents txtProcOblig As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPlantilla As Label
    Friend WithEvents lblProcOblig As Label
    Friend WithEvents txtReportexDoc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblReportexDoc As System.Windows.Forms.Label
    Friend WithEvents btnDownload As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblFile As Label
    Friend WithEvents cboPlantilla As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC200020))
        Me.components = New System.ComponentModel.Container()
        Me.btnGuardar = New DevExpress.XtraEditors.SimpleButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.btnGlobalVars = New DevExpress.XtraEditors.SimpleButton()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.saveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTaskList2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblTaskList2 = New System.Windows.Forms.Label()
        Me.txtTaskList1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblTaskList1 = New System.Windows.Forms.Label()
        Me.lblFileLabel = New System.Windows.Forms.Label()
        Me.txtReportexBloq = New DevExpress.XtraEditors.TextEdit()
        Me.lblReportexBloq = New System.Windows.Forms.Label()
        Me.txtProcOpc = New DevExpress.XtraEditors.TextEdit()
        Me.lblProcOpc = New System.Windows.Forms.Label()
        Me.txtParamOpc = New DevExpress.XtraEditors.TextEdit()
        Me.lblParamOpc = New System.Windows.Forms.Label()
        Me.txtParamOblig = New DevExpress.XtraEditors.TextEdit()
        Me.lblParamOblig = New System.Windows.Forms.Label()
        Me.lblNomBloq = New System.Windows.Forms.Label()
        Me.txtNomBloq = New DevExpress.XtraEditors.TextEdit()
        Me.txtFolioIni = New DevExpress.XtraEditors.TextEdit()
        Me.lblFolioIni = New System.Windows.Forms.Label()
        Me.txtProcOblig = New DevExpress.XtraEditors.TextEdit()
        Me.lblPlantilla = New System.Windows.Forms.Label()
        Me.lblProcOblig = New System.Windows.Forms.Label()
        Me.txtReportexDoc = New DevExpress.XtraEditors.TextEdit()
        Me.lblReportexDoc = New System.Windows.Forms.Label()
        Me.btnDownload = New DevExpress.XtraEditors.SimpleButton()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.cboPlantilla = New System.Windows.Forms.ComboBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaskList2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTaskList1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportexBloq.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProcOpc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParamOpc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParamOblig.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNomBloq.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFolioIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProcOblig.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReportexDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.saveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(500, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Label1)
        Me.ClientPanel.Controls.Add(Me.txtDescription)
        Me.ClientPanel.Controls.Add(Me.btnGlobalVars)
        Me.ClientPanel.Controls.Add(Me.txtTaskList2)
        Me.ClientPanel.Controls.Add(Me.lblTaskList2)
        Me.ClientPanel.Controls.Add(Me.txtTaskList1)
        Me.ClientPanel.Controls.Add(Me.lblTaskList1)
        Me.ClientPanel.Controls.Add(Me.lblFileLabel)
        Me.ClientPanel.Controls.Add(Me.txtReportexBloq)
        Me.ClientPanel.Controls.Add(Me.lblReportexBloq)
        Me.ClientPanel.Controls.Add(Me.txtProcOpc)
        Me.ClientPanel.Controls.Add(Me.lblProcOpc)
        Me.ClientPanel.Controls.Add(Me.txtParamOpc)
        Me.ClientPanel.Controls.Add(Me.lblParamOpc)
        Me.ClientPanel.Controls.Add(Me.txtParamOblig)
        Me.ClientPanel.Controls.Add(Me.lblParamOblig)
        Me.ClientPanel.Controls.Add(Me.lblNomBloq)
        Me.ClientPanel.Controls.Add(Me.txtNomBloq)
        Me.ClientPanel.Controls.Add(Me.txtFolioIni)
        Me.ClientPanel.Controls.Add(Me.lblFolioIni)
        Me.ClientPanel.Controls.Add(Me.txtProcOblig)
        Me.ClientPanel.Controls.Add(Me.lblPlantilla)
        Me.ClientPanel.Controls.Add(Me.lblProcOblig)
        Me.ClientPanel.Controls.Add(Me.txtReportexDoc)
        Me.ClientPanel.Controls.Add(Me.lblReportexDoc)
        Me.ClientPanel.Controls.Add(Me.btnDownload)
        Me.ClientPanel.Controls.Add(Me.lblFile)
        Me.ClientPanel.Controls.Add(Me.cboPlantilla)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(500, 380)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(0, 0)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 0
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(171, 47)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Properties.MaxLength = 150
        Me.txtDescription.Size = New System.Drawing.Size(184, 20)
        Me.txtDescription.TabIndex = 114
        Me.ToolTip1.SetToolTip(Me.txtDescription, "Escribe la descripción larga del book, este nombre aparece en el titulo de la cap" &
        "tura")
        '
        'btnGlobalVars
        '
        Me.btnGlobalVars.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlobalVars.Appearance.Options.UseFont = True
        Me.btnGlobalVars.Location = New System.Drawing.Point(363, 263)
        Me.btnGlobalVars.Name = "btnGlobalVars"
        Me.btnGlobalVars.Size = New System.Drawing.Size(120, 24)
        Me.btnGlobalVars.TabIndex = 124
        Me.btnGlobalVars.Text = "Variables Globales"
        Me.ToolTip1.SetToolTip(Me.btnGlobalVars, "Configurar los campos que se usarán como variables globales para la lista")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Guardar"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.saveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'saveBarButtonItem
        '
        Me.saveBarButtonItem.Caption = "Guardar"
        Me.saveBarButtonItem.Id = 8
        Me.saveBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.saveBarButtonItem.Name = "saveBarButtonItem"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Save.png")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 14)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Descripción:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaskList2
        '
        Me.txtTaskList2.Location = New System.Drawing.Point(171, 287)
        Me.txtTaskList2.Name = "txtTaskList2"
        Me.txtTaskList2.Properties.MaxLength = 500
        Me.txtTaskList2.Size = New System.Drawing.Size(184, 20)
        Me.txtTaskList2.TabIndex = 125
        '
        'lblTaskList2
        '
        Me.lblTaskList2.AutoSize = True
        Me.lblTaskList2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaskList2.Location = New System.Drawing.Point(59, 287)
        Me.lblTaskList2.Name = "lblTaskList2"
        Me.lblTaskList2.Size = New System.Drawing.Size(103, 14)
        Me.lblTaskList2.TabIndex = 139
        Me.lblTaskList2.Text = "Lista de Tareas 2:"
        Me.lblTaskList2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaskList1
        '
        Me.txtTaskList1.Location = New System.Drawing.Point(171, 263)
        Me.txtTaskList1.Name = "txtTaskList1"
        Me.txtTaskList1.Properties.MaxLength = 500
        Me.txtTaskList1.Size = New System.Drawing.Size(184, 20)
        Me.txtTaskList1.TabIndex = 123
        '
        'lblTaskList1
        '
        Me.lblTaskList1.AutoSize = True
        Me.lblTaskList1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaskList1.Location = New System.Drawing.Point(59, 263)
        Me.lblTaskList1.Name = "lblTaskList1"
        Me.lblTaskList1.Size = New System.Drawing.Size(103, 14)
        Me.lblTaskList1.TabIndex = 138
        Me.lblTaskList1.Text = "Lista de Tareas 1:"
        Me.lblTaskList1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileLabel
        '
        Me.lblFileLabel.AutoSize = True
        Me.lblFileLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileLabel.Location = New System.Drawing.Point(35, 311)
        Me.lblFileLabel.Name = "lblFileLabel"
        Me.lblFileLabel.Size = New System.Drawing.Size(121, 14)
        Me.lblFileLabel.TabIndex = 137
        Me.lblFileLabel.Text = "Archivo Relacionado:"
        Me.lblFileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportexBloq
        '
        Me.txtReportexBloq.Location = New System.Drawing.Point(171, 143)
        Me.txtReportexBloq.Name = "txtReportexBloq"
        Me.txtReportexBloq.Properties.MaxLength = 50
        Me.txtReportexBloq.Size = New System.Drawing.Size(184, 20)
        Me.txtReportexBloq.TabIndex = 118
        '
        'lblReportexBloq
        '
        Me.lblReportexBloq.AutoSize = True
        Me.lblReportexBloq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportexBloq.Location = New System.Drawing.Point(91, 143)
        Me.lblReportexBloq.Name = "lblReportexBloq"
        Me.lblReportexBloq.Size = New System.Drawing.Size(63, 14)
        Me.lblReportexBloq.TabIndex = 132
        Me.lblReportexBloq.Text = "Reporte 2:"
        Me.lblReportexBloq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProcOpc
        '
        Me.txtProcOpc.Location = New System.Drawing.Point(171, 167)
        Me.txtProcOpc.Name = "txtProcOpc"
        Me.txtProcOpc.Properties.MaxLength = 1000
        Me.txtProcOpc.Size = New System.Drawing.Size(184, 20)
        Me.txtProcOpc.TabIndex = 119
        '
        'lblProcOpc
        '
        Me.lblProcOpc.AutoSize = True
        Me.lblProcOpc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcOpc.Location = New System.Drawing.Point(51, 167)
        Me.lblProcOpc.Name = "lblProcOpc"
        Me.lblProcOpc.Size = New System.Drawing.Size(106, 14)
        Me.lblProcOpc.TabIndex = 133
        Me.lblProcOpc.Text = "Proceso Opcional:"
        Me.lblProcOpc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtParamOpc
        '
        Me.txtParamOpc.Location = New System.Drawing.Point(171, 191)
        Me.txtParamOpc.Name = "txtParamOpc"
        Me.txtParamOpc.Properties.MaxLength = 500
        Me.txtParamOpc.Size = New System.Drawing.Size(184, 20)
        Me.txtParamOpc.TabIndex = 120
        '
        'lblParamOpc
        '
        Me.lblParamOpc.AutoSize = True
        Me.lblParamOpc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParamOpc.Location = New System.Drawing.Point(83, 191)
        Me.lblParamOpc.Name = "lblParamOpc"
        Me.lblParamOpc.Size = New System.Drawing.Size(75, 14)
        Me.lblParamOpc.TabIndex = 134
        Me.lblParamOpc.Text = "Parámetros:"
        Me.lblParamOpc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtParamOblig
        '
        Me.txtParamOblig.Location = New System.Drawing.Point(171, 239)
        Me.txtParamOblig.Name = "txtParamOblig"
        Me.txtParamOblig.Properties.MaxLength = 500
        Me.txtParamOblig.Size = New System.Drawing.Size(184, 20)
        Me.txtParamOblig.TabIndex = 122
        '
        'lblParamOblig
        '
        Me.lblParamOblig.AutoSize = True
        Me.lblParamOblig.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParamOblig.Location = New System.Drawing.Point(83, 239)
        Me.lblParamOblig.Name = "lblParamOblig"
        Me.lblParamOblig.Size = New System.Drawing.Size(75, 14)
        Me.lblParamOblig.TabIndex = 136
        Me.lblParamOblig.Text = "Parámetros:"
        Me.lblParamOblig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNomBloq
        '
        Me.lblNomBloq.AutoSize = True
        Me.lblNomBloq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomBloq.Location = New System.Drawing.Point(51, 23)
        Me.lblNomBloq.Name = "lblNomBloq"
        Me.lblNomBloq.Size = New System.Drawing.Size(105, 14)
        Me.lblNomBloq.TabIndex = 128
        Me.lblNomBloq.Text = "Nombre del Book:"
        Me.lblNomBloq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNomBloq
        '
        Me.txtNomBloq.Location = New System.Drawing.Point(171, 23)
        Me.txtNomBloq.Name = "txtNomBloq"
        Me.txtNomBloq.Properties.MaxLength = 45
        Me.txtNomBloq.Size = New System.Drawing.Size(184, 20)
        Me.txtNomBloq.TabIndex = 113
        '
        'txtFolioIni
        '
        Me.txtFolioIni.EditValue = "1"
        Me.txtFolioIni.Location = New System.Drawing.Point(171, 95)
        Me.txtFolioIni.Name = "txtFolioIni"
        Me.txtFolioIni.Properties.MaxLength = 30
        Me.txtFolioIni.Size = New System.Drawing.Size(184, 20)
        Me.txtFolioIni.TabIndex = 116
        '
        'lblFolioIni
        '
        Me.lblFolioIni.AutoSize = True
        Me.lblFolioIni.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolioIni.Location = New System.Drawing.Point(83, 95)
        Me.lblFolioIni.Name = "lblFolioIni"
        Me.lblFolioIni.Size = New System.Drawing.Size(70, 14)
        Me.lblFolioIni.TabIndex = 130
        Me.lblFolioIni.Text = "Folio Inicial:"
        Me.lblFolioIni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProcOblig
        '
        Me.txtProcOblig.Location = New System.Drawing.Point(171, 215)
        Me.txtProcOblig.Name = "txtProcOblig"
        Me.txtProcOblig.Properties.MaxLength = 1000
        Me.txtProcOblig.Size = New System.Drawing.Size(184, 20)
        Me.txtProcOblig.TabIndex = 121
        '
        'lblPlantilla
        '
        Me.lblPlantilla.AutoSize = True
        Me.lblPlantilla.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlantilla.Location = New System.Drawing.Point(99, 71)
        Me.lblPlantilla.Name = "lblPlantilla"
        Me.lblPlantilla.Size = New System.Drawing.Size(52, 14)
        Me.lblPlantilla.TabIndex = 129
        Me.lblPlantilla.Text = "Plantilla:"
        Me.lblPlantilla.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProcOblig
        '
        Me.lblProcOblig.AutoSize = True
        Me.lblProcOblig.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcOblig.Location = New System.Drawing.Point(35, 215)
        Me.lblProcOblig.Name = "lblProcOblig"
        Me.lblProcOblig.Size = New System.Drawing.Size(119, 14)
        Me.lblProcOblig.TabIndex = 135
        Me.lblProcOblig.Text = "Proceso Obligatorio:"
        Me.lblProcOblig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportexDoc
        '
        Me.txtReportexDoc.Location = New System.Drawing.Point(171, 119)
        Me.txtReportexDoc.Name = "txtReportexDoc"
        Me.txtReportexDoc.Properties.MaxLength = 50
        Me.txtReportexDoc.Size = New System.Drawing.Size(184, 20)
        Me.txtReportexDoc.TabIndex = 117
        '
        'lblReportexDoc
        '
        Me.lblReportexDoc.AutoSize = True
        Me.lblReportexDoc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReportexDoc.Location = New System.Drawing.Point(91, 119)
        Me.lblReportexDoc.Name = "lblReportexDoc"
        Me.lblReportexDoc.Size = New System.Drawing.Size(63, 14)
        Me.lblReportexDoc.TabIndex = 131
        Me.lblReportexDoc.Text = "Reporte 1:"
        Me.lblReportexDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownload.Appearance.Options.UseFont = True
        Me.btnDownload.Enabled = False
        Me.btnDownload.Location = New System.Drawing.Point(363, 311)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(80, 24)
        Me.btnDownload.TabIndex = 127
        Me.btnDownload.Text = "Descargar"
        '
        'lblFile
        '
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(171, 311)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(184, 24)
        Me.lblFile.TabIndex = 126
        '
        'cboPlantilla
        '
        Me.cboPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPlantilla.Location = New System.Drawing.Point(171, 71)
        Me.cboPlantilla.Name = "cboPlantilla"
        Me.cboPlantilla.Size = New System.Drawing.Size(184, 21)
        Me.cboPlantilla.TabIndex = 115
        '
        'EC200020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(500, 541)
        Me.DescripcionFormulario = "Este formulario permite dar de alta o modificar la configuración de un book."
        Me.FechaCreacionFormulario = New Date(2019, 5, 13, 12, 32, 56, 0)
        Me.KeyPreview = True
        Me.Name = "EC200020"
        Me.ProgramadorAutor = "Juan Pérez"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaskList2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTaskList1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportexBloq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProcOpc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParamOpc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParamOblig.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNomBloq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFolioIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProcOblig.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReportexDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
