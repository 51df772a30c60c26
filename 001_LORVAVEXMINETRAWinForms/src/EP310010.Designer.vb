<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EP310010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EP310010))
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.UpdateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.dgCols = New System.Windows.Forms.DataGridView()
        Me.grpFileInfo = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.lblWorkSheetName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFileName = New DevExpress.XtraEditors.TextEdit()
        Me.grpBasicInfo = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblBookId2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblBookName2 = New DevExpress.XtraEditors.TextEdit()
        Me.grpConnectionInfo = New DevExpress.XtraEditors.GroupControl()
        Me.DxErrorProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblServerName = New DevExpress.XtraEditors.TextEdit()
        Me.lblUserName2 = New DevExpress.XtraEditors.TextEdit()
        Me.lblDataBaseName = New DevExpress.XtraEditors.TextEdit()
        Me.lblTableName2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFileInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileInfo.SuspendLayout()
        CType(Me.lblWorkSheetName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBasicInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBasicInfo.SuspendLayout()
        CType(Me.lblBookId2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBookName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpConnectionInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpConnectionInfo.SuspendLayout()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblServerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUserName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDataBaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTableName2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        'RibbonControl.ExpandCollapseItem
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.UpdateBarButtonItem})
        Me.RibbonControl.LargeImages = Me.ImageCollection1
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(774, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GroupBox1)
        Me.ClientPanel.Controls.Add(Me.grpFileInfo)
        Me.ClientPanel.Controls.Add(Me.grpBasicInfo)
        Me.ClientPanel.Controls.Add(Me.grpConnectionInfo)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(774, 383)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Enabled = False
        Me.btnRefresh.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(529, 16)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(112, 32)
        Me.btnRefresh.TabIndex = 2
        Me.btnRefresh.Text = "         &Actualizar"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Herramientas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.UpdateBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'UpdateBarButtonItem
        '
        Me.UpdateBarButtonItem.Caption = "Actualizar"
        Me.UpdateBarButtonItem.Id = 8
        Me.UpdateBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.UpdateBarButtonItem.Name = "UpdateBarButtonItem"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dgCols)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(732, 161)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.Text = "Configuracion columnas"
        '
        'dgCols
        '
        Me.dgCols.AllowUserToAddRows = False
        Me.dgCols.AllowUserToDeleteRows = False
        Me.dgCols.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgCols.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.dgCols.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgCols.Location = New System.Drawing.Point(2, 20)
        Me.dgCols.Name = "dgCols"
        Me.dgCols.ReadOnly = True
        Me.dgCols.Size = New System.Drawing.Size(728, 139)
        Me.dgCols.TabIndex = 0
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.LabelControl8)
        Me.grpFileInfo.Controls.Add(Me.LabelControl7)
        Me.grpFileInfo.Controls.Add(Me.lblWorkSheetName)
        Me.grpFileInfo.Controls.Add(Me.lblFileName)
        Me.grpFileInfo.Location = New System.Drawing.Point(23, 146)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(732, 56)
        Me.grpFileInfo.TabIndex = 10
        Me.grpFileInfo.Text = "Datos de Archivo"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(379, 27)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(81, 13)
        Me.LabelControl8.TabIndex = 18
        Me.LabelControl8.Text = "Hoja de Trabajo:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(79, 28)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl7.TabIndex = 17
        Me.LabelControl7.Text = "Archivo:"
        '
        'lblWorkSheetName
        '
        Me.lblWorkSheetName.EditValue = "XXXXXX     "
        Me.lblWorkSheetName.Location = New System.Drawing.Point(460, 24)
        Me.lblWorkSheetName.Name = "lblWorkSheetName"
        Me.lblWorkSheetName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblWorkSheetName.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkSheetName.Properties.Appearance.Options.UseBackColor = True
        Me.lblWorkSheetName.Properties.Appearance.Options.UseFont = True
        Me.lblWorkSheetName.Size = New System.Drawing.Size(268, 20)
        Me.lblWorkSheetName.TabIndex = 9
        '
        'lblFileName
        '
        Me.lblFileName.EditValue = "XXXXXX     "
        Me.lblFileName.Location = New System.Drawing.Point(125, 24)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblFileName.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Properties.Appearance.Options.UseBackColor = True
        Me.lblFileName.Properties.Appearance.Options.UseFont = True
        Me.lblFileName.Size = New System.Drawing.Size(234, 20)
        Me.lblFileName.TabIndex = 7
        '
        'grpBasicInfo
        '
        Me.grpBasicInfo.Controls.Add(Me.LabelControl2)
        Me.grpBasicInfo.Controls.Add(Me.LabelControl1)
        Me.grpBasicInfo.Controls.Add(Me.lblBookId2)
        Me.grpBasicInfo.Controls.Add(Me.lblBookName2)
        Me.grpBasicInfo.Location = New System.Drawing.Point(25, 12)
        Me.grpBasicInfo.Name = "grpBasicInfo"
        Me.grpBasicInfo.Size = New System.Drawing.Size(732, 49)
        Me.grpBasicInfo.TabIndex = 9
        Me.grpBasicInfo.Text = "Datos Generales"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(390, 26)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Id. numerica:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(57, 25)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Book Virtual :"
        '
        'lblBookId2
        '
        Me.lblBookId2.EditValue = "XXXXXX     "
        Me.lblBookId2.Location = New System.Drawing.Point(456, 22)
        Me.lblBookId2.Name = "lblBookId2"
        Me.lblBookId2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblBookId2.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookId2.Properties.Appearance.Options.UseBackColor = True
        Me.lblBookId2.Properties.Appearance.Options.UseFont = True
        Me.lblBookId2.Size = New System.Drawing.Size(80, 20)
        Me.lblBookId2.TabIndex = 7
        '
        'lblBookName2
        '
        Me.lblBookName2.EditValue = "XXXXXX     "
        Me.lblBookName2.Location = New System.Drawing.Point(123, 22)
        Me.lblBookName2.Name = "lblBookName2"
        Me.lblBookName2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblBookName2.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBookName2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblBookName2.Properties.Appearance.Options.UseBackColor = True
        Me.lblBookName2.Properties.Appearance.Options.UseFont = True
        Me.lblBookName2.Properties.Appearance.Options.UseForeColor = True
        Me.lblBookName2.Size = New System.Drawing.Size(234, 20)
        Me.lblBookName2.TabIndex = 6
        '
        'grpConnectionInfo
        '
        Me.grpConnectionInfo.Controls.Add(Me.LabelControl6)
        Me.grpConnectionInfo.Controls.Add(Me.LabelControl5)
        Me.grpConnectionInfo.Controls.Add(Me.LabelControl4)
        Me.grpConnectionInfo.Controls.Add(Me.LabelControl3)
        Me.grpConnectionInfo.Controls.Add(Me.lblTableName2)
        Me.grpConnectionInfo.Controls.Add(Me.lblDataBaseName)
        Me.grpConnectionInfo.Controls.Add(Me.lblUserName2)
        Me.grpConnectionInfo.Controls.Add(Me.lblServerName)
        Me.grpConnectionInfo.Location = New System.Drawing.Point(25, 67)
        Me.grpConnectionInfo.Name = "grpConnectionInfo"
        Me.grpConnectionInfo.Size = New System.Drawing.Size(732, 73)
        Me.grpConnectionInfo.TabIndex = 8
        Me.grpConnectionInfo.Text = "Datos de conexion"
        '
        'DxErrorProvider1
        '
        Me.DxErrorProvider1.ContainerControl = Me
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "1370645230_interact.png")
        '
        'lblServerName
        '
        Me.lblServerName.EditValue = "XXXXXX     "
        Me.lblServerName.Location = New System.Drawing.Point(123, 24)
        Me.lblServerName.Name = "lblServerName"
        Me.lblServerName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblServerName.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerName.Properties.Appearance.Options.UseBackColor = True
        Me.lblServerName.Properties.Appearance.Options.UseFont = True
        Me.lblServerName.Size = New System.Drawing.Size(234, 20)
        Me.lblServerName.TabIndex = 7
        '
        'lblUserName2
        '
        Me.lblUserName2.EditValue = "XXXXXX     "
        Me.lblUserName2.Location = New System.Drawing.Point(458, 24)
        Me.lblUserName2.Name = "lblUserName2"
        Me.lblUserName2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblUserName2.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName2.Properties.Appearance.Options.UseBackColor = True
        Me.lblUserName2.Properties.Appearance.Options.UseFont = True
        Me.lblUserName2.Size = New System.Drawing.Size(267, 20)
        Me.lblUserName2.TabIndex = 9
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.EditValue = "XXXXXX     "
        Me.lblDataBaseName.Location = New System.Drawing.Point(123, 46)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblDataBaseName.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataBaseName.Properties.Appearance.Options.UseBackColor = True
        Me.lblDataBaseName.Properties.Appearance.Options.UseFont = True
        Me.lblDataBaseName.Size = New System.Drawing.Size(234, 20)
        Me.lblDataBaseName.TabIndex = 11
        '
        'lblTableName2
        '
        Me.lblTableName2.EditValue = "XXXXXX     "
        Me.lblTableName2.Location = New System.Drawing.Point(458, 46)
        Me.lblTableName2.Name = "lblTableName2"
        Me.lblTableName2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.lblTableName2.Properties.Appearance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableName2.Properties.Appearance.Options.UseBackColor = True
        Me.lblTableName2.Properties.Appearance.Options.UseFont = True
        Me.lblTableName2.Size = New System.Drawing.Size(267, 20)
        Me.lblTableName2.TabIndex = 13
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(76, 27)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Servidor:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(47, 49)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl4.TabIndex = 14
        Me.LabelControl4.Text = "Base de Datos:"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(426, 49)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl5.TabIndex = 15
        Me.LabelControl5.Text = "Tabla:"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(416, 27)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl6.TabIndex = 16
        Me.LabelControl6.Text = "Usuario:"
        '
        'EP310010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Name = "EP310010"
        Me.Text = "Consulta de Book Virtual"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFileInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        CType(Me.lblWorkSheetName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBasicInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBasicInfo.ResumeLayout(False)
        Me.grpBasicInfo.PerformLayout()
        CType(Me.lblBookId2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBookName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpConnectionInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpConnectionInfo.ResumeLayout(False)
        Me.grpConnectionInfo.PerformLayout()
        CType(Me.DxErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblServerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUserName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDataBaseName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTableName2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents GroupBox1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dgCols As System.Windows.Forms.DataGridView
    Friend WithEvents grpFileInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblWorkSheetName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpBasicInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblBookId2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBookName2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpConnectionInfo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents UpdateBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTableName2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDataBaseName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblUserName2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblServerName As DevExpress.XtraEditors.TextEdit
End Class
