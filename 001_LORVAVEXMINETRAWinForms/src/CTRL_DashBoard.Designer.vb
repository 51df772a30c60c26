<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_DashBoard
    Inherits System.Windows.Forms.UserControl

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
        Me.msOptions = New System.Windows.Forms.MenuStrip()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsDashBoard = New System.Windows.Forms.ToolStrip()
        Me.tsbBackHome = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavigateBack = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tsbModifyTables = New System.Windows.Forms.ToolStripButton()
        Me.tsbFormattedExcel = New System.Windows.Forms.ToolStripButton()
        Me.pnlDashBoardInfo = New System.Windows.Forms.Panel()
        Me.lblDashBoardInfo = New System.Windows.Forms.Label()
        Me.lblDrillDownInfo = New System.Windows.Forms.Label()
        Me.dgvDashBoard = New System.Windows.Forms.DataGridView()
        Me.msOptions.SuspendLayout()
        Me.tsDashBoard.SuspendLayout()
        Me.pnlDashBoardInfo.SuspendLayout()
        CType(Me.dgvDashBoard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msOptions
        '
        Me.msOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions})
        Me.msOptions.Name = "msOptions"
        Me.msOptions.Text = "Opciones"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportExcel})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "Opciones"
        '
        'mnuExportExcel
        '
        Me.mnuExportExcel.Name = "mnuExportExcel"
        Me.mnuExportExcel.Text = "Exportar a Excel"
        '
        'tsDashBoard
        '
        Me.tsDashBoard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbBackHome, Me.tsbNavigateBack, Me.tsbRefresh, Me.tsbModifyTables, Me.tsbFormattedExcel})
        Me.tsDashBoard.Name = "tsDashBoard"
        '
        'tsbBackHome
        '
        Me.tsbBackHome.Name = "tsbBackHome"
        Me.tsbBackHome.Text = "Inicio"
        '
        'tsbNavigateBack
        '
        Me.tsbNavigateBack.Name = "tsbNavigateBack"
        Me.tsbNavigateBack.Text = "Regresar"
        '
        'tsbRefresh
        '
        Me.tsbRefresh.Name = "tsbRefresh"
        Me.tsbRefresh.Text = "Refrescar"
        '
        'tsbModifyTables
        '
        Me.tsbModifyTables.Name = "tsbModifyTables"
        Me.tsbModifyTables.Text = "Modificar books"
        '
        'tsbFormattedExcel
        '
        Me.tsbFormattedExcel.Name = "tsbFormattedExcel"
        Me.tsbFormattedExcel.Text = "Excel con formato"
        '
        'pnlDashBoardInfo
        '
        Me.pnlDashBoardInfo.Controls.Add(Me.lblDashBoardInfo)
        Me.pnlDashBoardInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDashBoardInfo.Name = "pnlDashBoardInfo"
        Me.pnlDashBoardInfo.Size = New System.Drawing.Size(600, 24)
        '
        'lblDashBoardInfo
        '
        Me.lblDashBoardInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDashBoardInfo.Name = "lblDashBoardInfo"
        Me.lblDashBoardInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDrillDownInfo
        '
        Me.lblDrillDownInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDrillDownInfo.Name = "lblDrillDownInfo"
        Me.lblDrillDownInfo.Size = New System.Drawing.Size(600, 18)
        '
        'dgvDashBoard
        '
        Me.dgvDashBoard.AllowUserToAddRows = False
        Me.dgvDashBoard.AllowUserToDeleteRows = False
        Me.dgvDashBoard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDashBoard.Name = "dgvDashBoard"
        Me.dgvDashBoard.ReadOnly = True
        Me.dgvDashBoard.RowHeadersVisible = False
        Me.dgvDashBoard.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'CTRL_DashBoard
        '
        Me.Controls.Add(Me.dgvDashBoard)
        Me.Controls.Add(Me.lblDrillDownInfo)
        Me.Controls.Add(Me.pnlDashBoardInfo)
        Me.Controls.Add(Me.tsDashBoard)
        Me.Controls.Add(Me.msOptions)
        Me.Name = "CTRL_DashBoard"
        Me.Size = New System.Drawing.Size(600, 400)
        Me.msOptions.ResumeLayout(False)
        Me.msOptions.PerformLayout()
        Me.tsDashBoard.ResumeLayout(False)
        Me.tsDashBoard.PerformLayout()
        Me.pnlDashBoardInfo.ResumeLayout(False)
        CType(Me.dgvDashBoard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents msOptions As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDashBoard As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbBackHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavigateBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbModifyTables As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFormattedExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlDashBoardInfo As System.Windows.Forms.Panel
    Friend WithEvents lblDashBoardInfo As System.Windows.Forms.Label
    Friend WithEvents lblDrillDownInfo As System.Windows.Forms.Label
    Public WithEvents dgvDashBoard As System.Windows.Forms.DataGridView
End Class
