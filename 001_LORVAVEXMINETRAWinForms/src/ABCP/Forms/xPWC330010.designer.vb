Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC330010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC330010))
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PermisivosGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PermisivosGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ExportarExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCentro.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PermisivosGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermisivosGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ExportarExcelBarButtonItem})
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlCentro)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'pnlCentro
        '
        Me.pnlCentro.Controls.Add(Me.Panel2)
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(0, 0)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(782, 418)
        Me.pnlCentro.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PermisivosGridControl)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 418)
        Me.Panel2.TabIndex = 7
        '
        'PermisivosGridControl
        '
        Me.PermisivosGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PermisivosGridControl.Location = New System.Drawing.Point(0, 0)
        Me.PermisivosGridControl.MainView = Me.PermisivosGridView
        Me.PermisivosGridControl.MenuManager = Me.RibbonControl
        Me.PermisivosGridControl.Name = "PermisivosGridControl"
        Me.PermisivosGridControl.Size = New System.Drawing.Size(782, 418)
        Me.PermisivosGridControl.TabIndex = 1
        Me.PermisivosGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PermisivosGridView})
        '
        'PermisivosGridView
        '
        Me.PermisivosGridView.GridControl = Me.PermisivosGridControl
        Me.PermisivosGridView.Name = "PermisivosGridView"
        Me.PermisivosGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.PermisivosGridView.OptionsCustomization.AllowColumnMoving = False
        Me.PermisivosGridView.OptionsCustomization.AllowFilter = False
        Me.PermisivosGridView.OptionsCustomization.AllowGroup = False
        Me.PermisivosGridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.PermisivosGridView.OptionsLayout.Columns.RemoveOldColumns = False
        Me.PermisivosGridView.OptionsMenu.EnableFooterMenu = False
        Me.PermisivosGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.PermisivosGridView.OptionsMenu.ShowAddNewSummaryItem = DevExpress.Utils.DefaultBoolean.[True]
        Me.PermisivosGridView.OptionsMenu.ShowAutoFilterRowItem = False
        Me.PermisivosGridView.OptionsView.ShowGroupPanel = False
        Me.PermisivosGridView.OptionsView.ShowIndicator = False
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "General"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.ExportarExcelBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'ExportarExcelBarButtonItem
        '
        Me.ExportarExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportarExcelBarButtonItem.Id = 9
        Me.ExportarExcelBarButtonItem.ImageOptions.LargeImage = My.Resources.Resources.excelicon
        Me.ExportarExcelBarButtonItem.Name = "ExportarExcelBarButtonItem"
        '
        'xPWC330010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.DescripcionFormulario = "Permite visualizar los permisos de los grupos al que pertenece el usuario"
        Me.FechaCreacionFormulario = New Date(2019, 12, 3, 0, 0, 0, 0)
        Me.KeyPreview = True
        Me.Name = "xPWC330010"
        Me.ProgramadorAutor = "CARLOS RAMIREZ TORRES"
        Me.Text = "RESUMEN DE PERMISIVOS DE GRUPOS"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCentro.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PermisivosGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermisivosGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlCentro As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PermisivosGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PermisivosGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ExportarExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
