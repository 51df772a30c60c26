<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EC340020
    Inherits LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC340020))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.toolHeader = New System.Windows.Forms.ToolStrip()
        Me.tsbHome = New System.Windows.Forms.ToolStripButton()
        Me.tsbBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbExportExcel = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbExcelFormattedFile = New System.Windows.Forms.ToolStripButton()
        Me.tsbCrystalReport = New System.Windows.Forms.ToolStripButton()
        Me.tsbModifyTables = New System.Windows.Forms.ToolStripButton()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.ctrlDashBoard = New LORVAVEX.MINETRA.WinForms.CTRL_DashBoard()
        Me.pnlPantalla.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.toolHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(794, 19)
        '
        'pnlPantalla
        '
        Me.pnlPantalla.Controls.Add(Me.ctrlDashBoard)
        Me.pnlPantalla.Controls.Add(Me.pnlHeader)
        Me.pnlPantalla.Size = New System.Drawing.Size(813, 466)
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.toolHeader)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(813, 35)
        Me.pnlHeader.TabIndex = 0
        '
        'toolHeader
        '
        Me.toolHeader.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolHeader.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbHome, Me.tsbBack, Me.tsbExportExcel, Me.tsbRefresh, Me.tsbExcelFormattedFile, Me.tsbCrystalReport, Me.tsbModifyTables, Me.tsbExit})
        Me.toolHeader.Location = New System.Drawing.Point(0, 0)
        Me.toolHeader.Name = "toolHeader"
        Me.toolHeader.Size = New System.Drawing.Size(813, 31)
        Me.toolHeader.TabIndex = 0
        Me.toolHeader.Text = "ToolStrip1"
        '
        'tsbHome
        '
        Me.tsbHome.Image = CType(resources.GetObject("tsbHome.Image"), System.Drawing.Image)
        Me.tsbHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHome.Name = "tsbHome"
        Me.tsbHome.Size = New System.Drawing.Size(64, 28)
        Me.tsbHome.Text = "Inicio"
        Me.tsbHome.ToolTipText = "Regresar al tablero principal."
        '
        'tsbBack
        '
        Me.tsbBack.Image = CType(resources.GetObject("tsbBack.Image"), System.Drawing.Image)
        Me.tsbBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBack.Name = "tsbBack"
        Me.tsbBack.Size = New System.Drawing.Size(80, 28)
        Me.tsbBack.Text = "Regresar"
        Me.tsbBack.ToolTipText = "Regresar a la navegación anterior."
        '
        'tsbExportExcel
        '
        Me.tsbExportExcel.Image = CType(resources.GetObject("tsbExportExcel.Image"), System.Drawing.Image)
        Me.tsbExportExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportExcel.Name = "tsbExportExcel"
        Me.tsbExportExcel.Size = New System.Drawing.Size(78, 28)
        Me.tsbExportExcel.Text = "Exportar"
        Me.tsbExportExcel.ToolTipText = "Exportar la vista actual a excel."
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.tsbRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Size = New System.Drawing.Size(87, 28)
        Me.tsbRefresh.Text = "Actualizar"
        Me.tsbRefresh.ToolTipText = "Actualizar el tablero de control"
        '
        'tsbExcelFormattedFile
        '
        Me.tsbExcelFormattedFile.Image = CType(resources.GetObject("tsbExcelFormattedFile.Image"), System.Drawing.Image)
        Me.tsbExcelFormattedFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExcelFormattedFile.Name = "tsbExcelFormattedFile"
        Me.tsbExcelFormattedFile.Size = New System.Drawing.Size(172, 28)
        Me.tsbExcelFormattedFile.Text = "Archivo Excel Formateado"
        Me.tsbExcelFormattedFile.ToolTipText = "Abrir el archivo de Excel formateado"
        '
        'tsbCrystalReport
        '
        Me.tsbCrystalReport.Image = My.Resources.Resources.Printer
        Me.tsbCrystalReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCrystalReport.Name = "tsbCrystalReport"
        Me.tsbCrystalReport.Size = New System.Drawing.Size(109, 28)
        Me.tsbCrystalReport.Text = "Crystal Report"
        Me.tsbCrystalReport.ToolTipText = "Abrir Crystal Report"
        '
        'tsbModifyTables
        '
        Me.tsbModifyTables.Image = CType(resources.GetObject("tsbModifyTables.Image"), System.Drawing.Image)
        Me.tsbModifyTables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbModifyTables.Name = "tsbModifyTables"
        Me.tsbModifyTables.Size = New System.Drawing.Size(131, 28)
        Me.tsbModifyTables.Text = "Reemplazar Books"
        Me.tsbModifyTables.ToolTipText = "Reemplazar los books que utiliza este tablero de control."
        '
        'tsbExit
        '
        Me.tsbExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbExit.Image = My.Resources.Resources.out_32
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(57, 28)
        Me.tsbExit.Text = "Salir"
        '
        'ctrlDashBoard
        '
        Me.ctrlDashBoard.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrlDashBoard.DashBoard = Nothing
        Me.ctrlDashBoard.DashBoardId = 0
        Me.ctrlDashBoard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrlDashBoard.Location = New System.Drawing.Point(0, 35)
        Me.ctrlDashBoard.Name = "ctrlDashBoard"
        Me.ctrlDashBoard.ShowBackHomeButton = False
        Me.ctrlDashBoard.ShowDashBoardInfoPanel = False
        Me.ctrlDashBoard.ShowDrillDownInfoLabel = True
        Me.ctrlDashBoard.ShowFormattedExcelButton = False
        Me.ctrlDashBoard.ShowModifyTablesButton = False
        Me.ctrlDashBoard.ShowNavigateBackButton = False
        Me.ctrlDashBoard.ShowOptionsMenuStrip = True
        Me.ctrlDashBoard.ShowRefreshButton = False
        Me.ctrlDashBoard.ShowToolbar = True
        Me.ctrlDashBoard.Size = New System.Drawing.Size(813, 431)
        Me.ctrlDashBoard.StabarInfo = Nothing
        Me.ctrlDashBoard.TabIndex = 1
        '
        'EC340020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(814, 544)
        Me.Name = "EC340020"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlPantalla.ResumeLayout(False)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.toolHeader.ResumeLayout(False)
        Me.toolHeader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected Friend WithEvents pnlHeader As Panel
    Friend WithEvents ctrlDashBoard As CTRL_DashBoard
    Friend WithEvents toolHeader As ToolStrip
    Friend WithEvents tsbHome As ToolStripButton
    Friend WithEvents tsbBack As ToolStripButton
    Friend WithEvents tsbRefresh As ToolStripButton
    Friend WithEvents tsbModifyTables As ToolStripButton
    Friend WithEvents tsbExportExcel As ToolStripButton
    Friend WithEvents tsbExit As ToolStripButton
    Friend WithEvents tsbExcelFormattedFile As ToolStripButton
    Friend WithEvents tsbCrystalReport As ToolStripButton
End Class
