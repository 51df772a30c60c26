Namespace WELRAVIA
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xESC240010
    Inherits MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xESC240010))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Export2ExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.VideoRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.ButtonRepositoryItemButtonEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TrainingRepositoryItemHyperLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.TrainingAreaGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SatelliteGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CreationDateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TrainingProjectGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EnterGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TrainingVideoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TrainingVersionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TrainingAreaGridControl = New DevExpress.XtraGrid.GridControl()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TrainingProgressPanel = New DevExpress.XtraWaitForm.ProgressPanel()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VideoRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrainingRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrainingAreaGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrainingAreaGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.Export2ExcelBarButtonItem, Me.PreviewBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 10
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(863, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.TrainingProgressPanel)
        Me.ClientPanel.Controls.Add(Me.TrainingAreaGridControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(863, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Configuración de Area"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.Export2ExcelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.PreviewBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Herramientas"
        '
        'Export2ExcelBarButtonItem
        '
        Me.Export2ExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.Export2ExcelBarButtonItem.Id = 8
        Me.Export2ExcelBarButtonItem.LargeImageIndex = 0
        Me.Export2ExcelBarButtonItem.Name = "Export2ExcelBarButtonItem"
        '
        'PreviewBarButtonItem
        '
        Me.PreviewBarButtonItem.Caption = "Vista Previa"
        Me.PreviewBarButtonItem.Id = 9
        Me.PreviewBarButtonItem.LargeImageIndex = 1
        Me.PreviewBarButtonItem.Name = "PreviewBarButtonItem"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Printer Search.png")
        '
        'VideoRepositoryItemHyperLinkEdit
        '
        Me.VideoRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.VideoRepositoryItemHyperLinkEdit.Name = "VideoRepositoryItemHyperLinkEdit"
        Me.VideoRepositoryItemHyperLinkEdit.NullText = "##Error##"
        '
        'ButtonRepositoryItemButtonEdit
        '
        Me.ButtonRepositoryItemButtonEdit.AutoHeight = False
        Me.ButtonRepositoryItemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ButtonRepositoryItemButtonEdit.Name = "ButtonRepositoryItemButtonEdit"
        '
        'TrainingRepositoryItemHyperLinkEdit
        '
        Me.TrainingRepositoryItemHyperLinkEdit.AutoHeight = False
        Me.TrainingRepositoryItemHyperLinkEdit.Name = "TrainingRepositoryItemHyperLinkEdit"
        Me.TrainingRepositoryItemHyperLinkEdit.NullText = "Comenzar"
        '
        'TrainingAreaGridView
        '
        Me.TrainingAreaGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.SatelliteGridColumn, Me.DescriptionGridColumn, Me.CreationDateGridColumn, Me.TrainingProjectGridColumn, Me.EnterGridColumn, Me.TrainingVideoGridColumn, Me.TrainingVersionGridColumn})
        Me.TrainingAreaGridView.GridControl = Me.TrainingAreaGridControl
        Me.TrainingAreaGridView.Name = "TrainingAreaGridView"
        '
        'SatelliteGridColumn
        '
        Me.SatelliteGridColumn.Caption = "Programa"
        Me.SatelliteGridColumn.FieldName = "ProgramCode"
        Me.SatelliteGridColumn.Name = "SatelliteGridColumn"
        Me.SatelliteGridColumn.OptionsColumn.AllowEdit = False
        Me.SatelliteGridColumn.OptionsColumn.ReadOnly = True
        Me.SatelliteGridColumn.Visible = True
        Me.SatelliteGridColumn.VisibleIndex = 1
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripcion"
        Me.DescriptionGridColumn.FieldName = "Description"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 2
        '
        'CreationDateGridColumn
        '
        Me.CreationDateGridColumn.Caption = "Fecha de Creacion"
        Me.CreationDateGridColumn.FieldName = "CreationDate"
        Me.CreationDateGridColumn.Name = "CreationDateGridColumn"
        Me.CreationDateGridColumn.OptionsColumn.AllowEdit = False
        Me.CreationDateGridColumn.OptionsColumn.ReadOnly = True
        Me.CreationDateGridColumn.Visible = True
        Me.CreationDateGridColumn.VisibleIndex = 0
        '
        'TrainingProjectGridColumn
        '
        Me.TrainingProjectGridColumn.Caption = "Proyecto de Entrenamiento"
        Me.TrainingProjectGridColumn.FieldName = "TrainingProject"
        Me.TrainingProjectGridColumn.Name = "TrainingProjectGridColumn"
        Me.TrainingProjectGridColumn.OptionsColumn.AllowEdit = False
        Me.TrainingProjectGridColumn.OptionsColumn.ReadOnly = True
        '
        'EnterGridColumn
        '
        Me.EnterGridColumn.Caption = "Comenzar entrenamiento"
        Me.EnterGridColumn.ColumnEdit = Me.TrainingRepositoryItemHyperLinkEdit
        Me.EnterGridColumn.Name = "EnterGridColumn"
        Me.EnterGridColumn.Visible = True
        Me.EnterGridColumn.VisibleIndex = 5
        '
        'TrainingVideoGridColumn
        '
        Me.TrainingVideoGridColumn.Caption = "Ver Video"
        Me.TrainingVideoGridColumn.ColumnEdit = Me.VideoRepositoryItemHyperLinkEdit
        Me.TrainingVideoGridColumn.FieldName = "UrlTrainingVideo"
        Me.TrainingVideoGridColumn.Name = "TrainingVideoGridColumn"
        Me.TrainingVideoGridColumn.Visible = True
        Me.TrainingVideoGridColumn.VisibleIndex = 4
        '
        'TrainingVersionGridColumn
        '
        Me.TrainingVersionGridColumn.Caption = "Version del proyecto"
        Me.TrainingVersionGridColumn.FieldName = "TrainingProjectVersion"
        Me.TrainingVersionGridColumn.Name = "TrainingVersionGridColumn"
        Me.TrainingVersionGridColumn.OptionsColumn.AllowEdit = False
        Me.TrainingVersionGridColumn.OptionsColumn.ReadOnly = True
        Me.TrainingVersionGridColumn.Visible = True
        Me.TrainingVersionGridColumn.VisibleIndex = 3
        '
        'TrainingAreaGridControl
        '
        Me.TrainingAreaGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrainingAreaGridControl.Location = New System.Drawing.Point(0, 0)
        Me.TrainingAreaGridControl.MainView = Me.TrainingAreaGridView
        Me.TrainingAreaGridControl.MenuManager = Me.RibbonControl
        Me.TrainingAreaGridControl.Name = "TrainingAreaGridControl"
        Me.TrainingAreaGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.VideoRepositoryItemHyperLinkEdit, Me.ButtonRepositoryItemButtonEdit, Me.TrainingRepositoryItemHyperLinkEdit, Me.RepositoryItemButtonEdit1})
        Me.TrainingAreaGridControl.Size = New System.Drawing.Size(863, 404)
        Me.TrainingAreaGridControl.TabIndex = 0
        Me.TrainingAreaGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.TrainingAreaGridView})
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.NullText = "iiiiiiii"
        '
        'TrainingProgressPanel
        '
        Me.TrainingProgressPanel.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.TrainingProgressPanel.Appearance.Options.UseBackColor = True
        Me.TrainingProgressPanel.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.TrainingProgressPanel.AppearanceCaption.Options.UseFont = True
        Me.TrainingProgressPanel.AppearanceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TrainingProgressPanel.AppearanceDescription.Options.UseFont = True
        Me.TrainingProgressPanel.Caption = "Espere un momento por favor."
        Me.TrainingProgressPanel.Description = "Preparando el area..."
        Me.TrainingProgressPanel.Location = New System.Drawing.Point(326, 97)
        Me.TrainingProgressPanel.LookAndFeel.SkinName = "Sharp"
        Me.TrainingProgressPanel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.TrainingProgressPanel.LookAndFeel.UseWindowsXPTheme = True
        Me.TrainingProgressPanel.Name = "TrainingProgressPanel"
        Me.TrainingProgressPanel.Size = New System.Drawing.Size(270, 66)
        Me.TrainingProgressPanel.TabIndex = 1
        Me.TrainingProgressPanel.Text = "Espere un momento por favor."
        Me.TrainingProgressPanel.Visible = False
        '
        'xESC240010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 579)
        Me.Name = "xESC240010"
        Me.Text = "Area de entrenamiento"
        Me.UrlDocumentation = "http://www.docs-center.example/Extranet/FindDocumentation.aspx?MN=Minetra&FN=eBookGene" &
    "ralRibbonForm"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VideoRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonRepositoryItemButtonEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrainingRepositoryItemHyperLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrainingAreaGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrainingAreaGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Export2ExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents TrainingAreaGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents TrainingAreaGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SatelliteGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CreationDateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TrainingProjectGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EnterGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TrainingRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents VideoRepositoryItemHyperLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ButtonRepositoryItemButtonEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TrainingVideoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TrainingVersionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TrainingProgressPanel As DevExpress.XtraWaitForm.ProgressPanel
End Class
End Namespace
