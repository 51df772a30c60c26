<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabularBookXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl se desarrolla para reemplazar a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabularBookXtraUserControl))
        Me.BookGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BookGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BookHeaderXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl()
        Me.MainDetailPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.MainDetailToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.HeaderEditorToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAccept = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.DetailViewPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.HeaderViewPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        CType(Me.BookGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainDetailPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainDetailPanelControl.SuspendLayout()
        Me.MainDetailToolStrip.SuspendLayout()
        Me.HeaderEditorToolStrip.SuspendLayout()
        CType(Me.DetailViewPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DetailViewPanelControl.SuspendLayout()
        CType(Me.HeaderViewPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderViewPanelControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'BookGridControl
        '
        Me.BookGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookGridControl.Location = New System.Drawing.Point(2, 2)
        Me.BookGridControl.MainView = Me.BookGridView
        Me.BookGridControl.Name = "BookGridControl"
        Me.BookGridControl.Size = New System.Drawing.Size(609, 252)
        Me.BookGridControl.TabIndex = 0
        Me.BookGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BookGridView, Me.GridView2})
        '
        'BookGridView
        '
        Me.BookGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.CellFocus
        Me.BookGridView.GridControl = Me.BookGridControl
        Me.BookGridView.Name = "BookGridView"
        Me.BookGridView.OptionsBehavior.AutoSelectAllInEditor = False
        Me.BookGridView.OptionsBehavior.Editable = False
        Me.BookGridView.OptionsView.ColumnAutoWidth = False
        Me.BookGridView.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.BookGridControl
        Me.GridView2.Name = "GridView2"
        '
        'BookHeaderXtraUserControl1
        '
        Me.BookHeaderXtraUserControl1.AutoScroll = True
        Me.BookHeaderXtraUserControl1.Book = Nothing
        Me.BookHeaderXtraUserControl1.BookBindingSource = Nothing
        Me.BookHeaderXtraUserControl1.BookDataset = Nothing
        Me.BookHeaderXtraUserControl1.BookId = 0
        Me.BookHeaderXtraUserControl1.ComplementaryTemplateControls = Nothing
        Me.BookHeaderXtraUserControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookHeaderXtraUserControl1.Fields = Nothing
        Me.BookHeaderXtraUserControl1.frmNotes = Nothing
        Me.BookHeaderXtraUserControl1.Location = New System.Drawing.Point(2, 2)
        Me.BookHeaderXtraUserControl1.Name = "BookHeaderXtraUserControl1"
        Me.BookHeaderXtraUserControl1.objDocumentUI = Nothing
        Me.BookHeaderXtraUserControl1.Pages = Nothing
        Me.BookHeaderXtraUserControl1.PredefinedFilter = ""
        Me.BookHeaderXtraUserControl1.ProgramMessageStaticBarItem = Nothing
        Me.BookHeaderXtraUserControl1.Size = New System.Drawing.Size(610, 142)
        Me.BookHeaderXtraUserControl1.TabIndex = 1
        Me.BookHeaderXtraUserControl1.TemplateId = 0
        '
        'MainDetailPanelControl
        '
        Me.MainDetailPanelControl.Controls.Add(Me.BookGridControl)
        Me.MainDetailPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainDetailPanelControl.Location = New System.Drawing.Point(2, 2)
        Me.MainDetailPanelControl.Name = "MainDetailPanelControl"
        Me.MainDetailPanelControl.Size = New System.Drawing.Size(613, 256)
        Me.MainDetailPanelControl.TabIndex = 2
        '
        'MainDetailToolStrip
        '
        Me.MainDetailToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.MainDetailToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainDetailToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MainDetailToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAdd, Me.tsbEdit, Me.tsbDelete})
        Me.MainDetailToolStrip.Location = New System.Drawing.Point(615, 2)
        Me.MainDetailToolStrip.Name = "MainDetailToolStrip"
        Me.MainDetailToolStrip.Size = New System.Drawing.Size(29, 256)
        Me.MainDetailToolStrip.TabIndex = 0
        Me.MainDetailToolStrip.Text = "ToolStrip1"
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(26, 28)
        Me.tsbAdd.Text = "Add"
        '
        'tsbEdit
        '
        Me.tsbEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEdit.Image = CType(resources.GetObject("tsbEdit.Image"), System.Drawing.Image)
        Me.tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEdit.Name = "tsbEdit"
        Me.tsbEdit.Size = New System.Drawing.Size(26, 28)
        Me.tsbEdit.Text = "Editar"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(26, 28)
        Me.tsbDelete.Text = "Borrar"
        '
        'HeaderEditorToolStrip
        '
        Me.HeaderEditorToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.HeaderEditorToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.HeaderEditorToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.HeaderEditorToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAccept, Me.tsbCancel})
        Me.HeaderEditorToolStrip.Location = New System.Drawing.Point(612, 2)
        Me.HeaderEditorToolStrip.Name = "HeaderEditorToolStrip"
        Me.HeaderEditorToolStrip.Size = New System.Drawing.Size(32, 142)
        Me.HeaderEditorToolStrip.TabIndex = 0
        Me.HeaderEditorToolStrip.Text = "ToolStrip1"
        '
        'tsbAccept
        '
        Me.tsbAccept.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAccept.Image = CType(resources.GetObject("tsbAccept.Image"), System.Drawing.Image)
        Me.tsbAccept.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAccept.Name = "tsbAccept"
        Me.tsbAccept.Size = New System.Drawing.Size(29, 28)
        Me.tsbAccept.Text = "Aceptar"
        '
        'tsbCancel
        '
        Me.tsbCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancel.Image = My.Resources.Resources.cancel_24
        Me.tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancel.Name = "tsbCancel"
        Me.tsbCancel.Size = New System.Drawing.Size(29, 28)
        Me.tsbCancel.Text = "Cancelar"
        '
        'DetailViewPanelControl
        '
        Me.DetailViewPanelControl.Controls.Add(Me.MainDetailPanelControl)
        Me.DetailViewPanelControl.Controls.Add(Me.MainDetailToolStrip)
        Me.DetailViewPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailViewPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.DetailViewPanelControl.Name = "DetailViewPanelControl"
        Me.DetailViewPanelControl.Size = New System.Drawing.Size(646, 260)
        Me.DetailViewPanelControl.TabIndex = 5
        '
        'HeaderViewPanelControl
        '
        Me.HeaderViewPanelControl.Controls.Add(Me.BookHeaderXtraUserControl1)
        Me.HeaderViewPanelControl.Controls.Add(Me.HeaderEditorToolStrip)
        Me.HeaderViewPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HeaderViewPanelControl.Location = New System.Drawing.Point(0, 114)
        Me.HeaderViewPanelControl.Name = "HeaderViewPanelControl"
        Me.HeaderViewPanelControl.Size = New System.Drawing.Size(646, 146)
        Me.HeaderViewPanelControl.TabIndex = 6
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 109)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(646, 5)
        Me.SplitterControl1.TabIndex = 7
        Me.SplitterControl1.TabStop = False
        '
        'TabularBookXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.HeaderViewPanelControl)
        Me.Controls.Add(Me.DetailViewPanelControl)
        Me.Name = "TabularBookXtraUserControl"
        Me.Size = New System.Drawing.Size(646, 260)
        CType(Me.BookGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainDetailPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainDetailPanelControl.ResumeLayout(False)
        Me.MainDetailToolStrip.ResumeLayout(False)
        Me.MainDetailToolStrip.PerformLayout()
        Me.HeaderEditorToolStrip.ResumeLayout(False)
        Me.HeaderEditorToolStrip.PerformLayout()
        CType(Me.DetailViewPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DetailViewPanelControl.ResumeLayout(False)
        Me.DetailViewPanelControl.PerformLayout()
        CType(Me.HeaderViewPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderViewPanelControl.ResumeLayout(False)
        Me.HeaderViewPanelControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BookGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents BookGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents BookHeaderXtraUserControl1 As eBook.Controls.BookHeaderXtraUserControl
    Friend WithEvents MainDetailPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents MainDetailToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents HeaderEditorToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAccept As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents DetailViewPanelControl As DevExpress.XtraEditors.PanelControl
    Public WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Public WithEvents HeaderViewPanelControl As DevExpress.XtraEditors.PanelControl
End Class
