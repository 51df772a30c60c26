Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC220012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC220012))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.AcceptSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CancelSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FormulasLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.FormulaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FieldsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.FieldsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LetterGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FormulaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CampoGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SeccionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.FormulasLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FormulasLayoutControl.SuspendLayout()
        CType(Me.FormulaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormulaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(490, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.FormulasLayoutControl)
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(490, 365)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.AcceptSimpleButton)
        Me.PanelControl1.Controls.Add(Me.CancelSimpleButton)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 330)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(490, 35)
        Me.PanelControl1.TabIndex = 0
        '
        'AcceptSimpleButton
        '
        Me.AcceptSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptSimpleButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AcceptSimpleButton.Image = My.Resources.Resources.Symbol_Check
        Me.AcceptSimpleButton.Location = New System.Drawing.Point(329, 6)
        Me.AcceptSimpleButton.Name = "AcceptSimpleButton"
        Me.AcceptSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.AcceptSimpleButton.TabIndex = 4
        Me.AcceptSimpleButton.Text = "Aceptar"
        '
        'CancelSimpleButton
        '
        Me.CancelSimpleButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelSimpleButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSimpleButton.Image = My.Resources.Resources.Symbol_Restricted_12x12
        Me.CancelSimpleButton.Location = New System.Drawing.Point(410, 6)
        Me.CancelSimpleButton.Name = "CancelSimpleButton"
        Me.CancelSimpleButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelSimpleButton.TabIndex = 3
        Me.CancelSimpleButton.Text = "Cancelar"
        '
        'FormulasLayoutControl
        '
        Me.FormulasLayoutControl.Controls.Add(Me.FormulaTextEdit)
        Me.FormulasLayoutControl.Controls.Add(Me.FieldsGridControl)
        Me.FormulasLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormulasLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.FormulasLayoutControl.Name = "FormulasLayoutControl"
        Me.FormulasLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.FormulasLayoutControl.Root = Me.LayoutControlGroup1
        Me.FormulasLayoutControl.Size = New System.Drawing.Size(490, 330)
        Me.FormulasLayoutControl.TabIndex = 1
        Me.FormulasLayoutControl.Text = "LayoutControl1"
        '
        'FormulaTextEdit
        '
        Me.FormulaTextEdit.Location = New System.Drawing.Point(57, 298)
        Me.FormulaTextEdit.MenuManager = Me.RibbonControl
        Me.FormulaTextEdit.Name = "FormulaTextEdit"
        Me.FormulaTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FormulaTextEdit.Properties.MaxLength = 100
        Me.FormulaTextEdit.Size = New System.Drawing.Size(421, 20)
        Me.FormulaTextEdit.StyleController = Me.FormulasLayoutControl
        Me.FormulaTextEdit.TabIndex = 5
        '
        'FieldsGridControl
        '
        Me.FieldsGridControl.Location = New System.Drawing.Point(12, 12)
        Me.FieldsGridControl.MainView = Me.FieldsGridView
        Me.FieldsGridControl.MenuManager = Me.RibbonControl
        Me.FieldsGridControl.Name = "FieldsGridControl"
        Me.FieldsGridControl.Size = New System.Drawing.Size(466, 282)
        Me.FieldsGridControl.TabIndex = 4
        Me.FieldsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FieldsGridView})
        '
        'FieldsGridView
        '
        Me.FieldsGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FieldsGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.FieldsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.LetterGridColumn, Me.DescriptionGridColumn, Me.CampoGridColumn, Me.SeccionGridColumn})
        Me.FieldsGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.FieldsGridView.GridControl = Me.FieldsGridControl
        Me.FieldsGridView.Name = "FieldsGridView"
        Me.FieldsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.FieldsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.FieldsGridView.OptionsBehavior.Editable = False
        Me.FieldsGridView.OptionsBehavior.ReadOnly = True
        Me.FieldsGridView.OptionsCustomization.AllowColumnMoving = False
        Me.FieldsGridView.OptionsCustomization.AllowGroup = False
        Me.FieldsGridView.OptionsCustomization.AllowSort = False
        Me.FieldsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.FieldsGridView.OptionsView.ShowGroupPanel = False
        Me.FieldsGridView.OptionsView.ShowViewCaption = True
        '
        'LetterGridColumn
        '
        Me.LetterGridColumn.Caption = "Letra"
        Me.LetterGridColumn.FieldName = "Letra"
        Me.LetterGridColumn.Name = "LetterGridColumn"
        Me.LetterGridColumn.Visible = True
        Me.LetterGridColumn.VisibleIndex = 0
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.Caption = "Descripción"
        Me.DescriptionGridColumn.FieldName = "Descripcion"
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.FormulaLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(490, 330)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.FieldsGridControl
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(470, 286)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'FormulaLayoutControlItem
        '
        Me.FormulaLayoutControlItem.Control = Me.FormulaTextEdit
        Me.FormulaLayoutControlItem.CustomizationFormText = "Formula:"
        Me.FormulaLayoutControlItem.Location = New System.Drawing.Point(0, 286)
        Me.FormulaLayoutControlItem.Name = "FormulaLayoutControlItem"
        Me.FormulaLayoutControlItem.Size = New System.Drawing.Size(470, 24)
        Me.FormulaLayoutControlItem.Text = "Formula:"
        Me.FormulaLayoutControlItem.TextSize = New System.Drawing.Size(42, 13)
        '
        'CampoGridColumn
        '
        Me.CampoGridColumn.Caption = "Campo"
        Me.CampoGridColumn.FieldName = "Campo"
        Me.CampoGridColumn.Name = "CampoGridColumn"
        Me.CampoGridColumn.OptionsColumn.AllowEdit = False
        Me.CampoGridColumn.OptionsColumn.AllowFocus = False
        Me.CampoGridColumn.OptionsColumn.ReadOnly = True
        Me.CampoGridColumn.Visible = True
        Me.CampoGridColumn.VisibleIndex = 2
        '
        'SeccionGridColumn
        '
        Me.SeccionGridColumn.Caption = "Seccion"
        Me.SeccionGridColumn.FieldName = "Seccion"
        Me.SeccionGridColumn.Name = "SeccionGridColumn"
        Me.SeccionGridColumn.OptionsColumn.AllowEdit = False
        Me.SeccionGridColumn.OptionsColumn.AllowFocus = False
        Me.SeccionGridColumn.OptionsColumn.ReadOnly = True
        Me.SeccionGridColumn.Visible = True
        Me.SeccionGridColumn.VisibleIndex = 3
        '
        'xEBC220012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(490, 445)
        Me.Name = "xEBC220012"
        Me.Text = "Configuración de Fórmulas"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.FormulasLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FormulasLayoutControl.ResumeLayout(False)
        CType(Me.FormulaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormulaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents AcceptSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CancelSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FormulasLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FieldsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FieldsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FormulaTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FormulaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LetterGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CampoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SeccionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
