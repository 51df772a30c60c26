Namespace eBOOK.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CTRL_TabularBookCapture
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTRL_TabularBookCapture))
        Me.DetailsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BookGridControl = New DevExpress.XtraGrid.GridControl()
        Me.BookGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CancelarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.AceptarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.CtrL_BookCaptureDoc = New LORVAVEX.MINETRA.WinForms.eBOOK.CTRL_BookCapture()
        Me.BorrarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.EditarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.AgregarSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.GeneralLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TableLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CaptureLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.DetailsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralLayoutControl.SuspendLayout()
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TableLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaptureLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DetailsGridView
        '
        Me.DetailsGridView.GridControl = Me.BookGridControl
        Me.DetailsGridView.Name = "DetailsGridView"
        Me.DetailsGridView.OptionsBehavior.Editable = False
        Me.DetailsGridView.OptionsBehavior.ReadOnly = True
        Me.DetailsGridView.OptionsView.ShowGroupPanel = False
        Me.DetailsGridView.ViewCaption = "Detalles"
        '
        'BookGridControl
        '
        GridLevelNode1.LevelTemplate = Me.DetailsGridView
        GridLevelNode1.RelationName = "Details"
        Me.BookGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.BookGridControl.Location = New System.Drawing.Point(3, 3)
        Me.BookGridControl.MainView = Me.BookGridView
        Me.BookGridControl.Name = "BookGridControl"
        Me.BookGridControl.Size = New System.Drawing.Size(718, 276)
        Me.BookGridControl.TabIndex = 4
        Me.BookGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BookGridView, Me.DetailsGridView})
        '
        'BookGridView
        '
        Me.BookGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BookGridView.GridControl = Me.BookGridControl
        Me.BookGridView.Name = "BookGridView"
        Me.BookGridView.OptionsBehavior.Editable = False
        Me.BookGridView.OptionsBehavior.ReadOnly = True
        Me.BookGridView.OptionsDetail.ShowDetailTabs = False
        Me.BookGridView.OptionsView.ShowDetailButtons = False
        Me.BookGridView.OptionsView.ShowGroupPanel = False
        '
        'CancelarSimpleButton
        '
        Me.CancelarSimpleButton.ImageOptions.Image = CType(resources.GetObject("CancelarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.CancelarSimpleButton.Location = New System.Drawing.Point(722, 311)
        Me.CancelarSimpleButton.Name = "CancelarSimpleButton"
        Me.CancelarSimpleButton.Size = New System.Drawing.Size(68, 22)
        Me.CancelarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.CancelarSimpleButton.TabIndex = 10
        Me.CancelarSimpleButton.Text = "Cancelar"
        '
        'GeneralLayoutControl
        '
        Me.GeneralLayoutControl.AllowCustomization = False
        Me.GeneralLayoutControl.Controls.Add(Me.CancelarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.AceptarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.CtrL_BookCaptureDoc)
        Me.GeneralLayoutControl.Controls.Add(Me.BorrarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.EditarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.AgregarSimpleButton)
        Me.GeneralLayoutControl.Controls.Add(Me.BookGridControl)
        Me.GeneralLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLayoutControl.Name = "GeneralLayoutControl"
        Me.GeneralLayoutControl.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(841, 288, 650, 400)
        Me.GeneralLayoutControl.Root = Me.GeneralLayoutControlGroup
        Me.GeneralLayoutControl.Size = New System.Drawing.Size(793, 566)
        Me.GeneralLayoutControl.TabIndex = 11
        Me.GeneralLayoutControl.Text = "LayoutControl1"
        '
        'AceptarSimpleButton
        '
        Me.AceptarSimpleButton.ImageOptions.Image = CType(resources.GetObject("AceptarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.AceptarSimpleButton.Location = New System.Drawing.Point(722, 285)
        Me.AceptarSimpleButton.Name = "AceptarSimpleButton"
        Me.AceptarSimpleButton.Size = New System.Drawing.Size(68, 22)
        Me.AceptarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.AceptarSimpleButton.TabIndex = 9
        Me.AceptarSimpleButton.Text = "Aceptar"
        '
        'CtrL_BookCaptureDoc
        '
        Me.CtrL_BookCaptureDoc.BookDataSet = Nothing
        Me.CtrL_BookCaptureDoc.BookDoc = Nothing
        Me.CtrL_BookCaptureDoc.BookId = 0
        Me.CtrL_BookCaptureDoc.ExitBarButtonItem = Nothing
        Me.CtrL_BookCaptureDoc.FormParent = Nothing
        Me.CtrL_BookCaptureDoc.HeaderFields = Nothing
        Me.CtrL_BookCaptureDoc.Location = New System.Drawing.Point(3, 285)
        Me.CtrL_BookCaptureDoc.Name = "CtrL_BookCaptureDoc"
        Me.CtrL_BookCaptureDoc.objDocumentUI = Nothing
        Me.CtrL_BookCaptureDoc.ParameterValues = CType(resources.GetObject("CtrL_BookCaptureDoc.ParameterValues"), System.Collections.Hashtable)
        Me.CtrL_BookCaptureDoc.ProgressBarEditItem = Nothing
        Me.CtrL_BookCaptureDoc.ReadOnly = False
        Me.CtrL_BookCaptureDoc.RepositoryItemProgressBar1 = Nothing
        Me.CtrL_BookCaptureDoc.SavedDocumentNumber = 0
        Me.CtrL_BookCaptureDoc.SessionId = 0
        Me.CtrL_BookCaptureDoc.Size = New System.Drawing.Size(715, 278)
        Me.CtrL_BookCaptureDoc.TabIndex = 8
        Me.CtrL_BookCaptureDoc.UrlDocumentation = Nothing
        '
        'BorrarSimpleButton
        '
        Me.BorrarSimpleButton.ImageOptions.Image = CType(resources.GetObject("BorrarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.BorrarSimpleButton.Location = New System.Drawing.Point(725, 55)
        Me.BorrarSimpleButton.Name = "BorrarSimpleButton"
        Me.BorrarSimpleButton.Size = New System.Drawing.Size(65, 22)
        Me.BorrarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.BorrarSimpleButton.TabIndex = 7
        Me.BorrarSimpleButton.Text = "Borrar"
        '
        'EditarSimpleButton
        '
        Me.EditarSimpleButton.ImageOptions.Image = CType(resources.GetObject("EditarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.EditarSimpleButton.Location = New System.Drawing.Point(725, 29)
        Me.EditarSimpleButton.Name = "EditarSimpleButton"
        Me.EditarSimpleButton.Size = New System.Drawing.Size(65, 22)
        Me.EditarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.EditarSimpleButton.TabIndex = 6
        Me.EditarSimpleButton.Text = "Editar"
        '
        'AgregarSimpleButton
        '
        Me.AgregarSimpleButton.ImageOptions.Image = CType(resources.GetObject("AgregarSimpleButton.ImageOptions.Image"), System.Drawing.Image)
        Me.AgregarSimpleButton.Location = New System.Drawing.Point(725, 3)
        Me.AgregarSimpleButton.Name = "AgregarSimpleButton"
        Me.AgregarSimpleButton.Size = New System.Drawing.Size(65, 22)
        Me.AgregarSimpleButton.StyleController = Me.GeneralLayoutControl
        Me.AgregarSimpleButton.TabIndex = 5
        Me.AgregarSimpleButton.Text = "Agregar"
        '
        'GeneralLayoutControlGroup
        '
        Me.GeneralLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.GeneralLayoutControlGroup.GroupBordersVisible = False
        Me.GeneralLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TableLayoutControlGroup, Me.CaptureLayoutControlGroup})
        Me.GeneralLayoutControlGroup.Name = "Root"
        Me.GeneralLayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.GeneralLayoutControlGroup.Size = New System.Drawing.Size(793, 566)
        Me.GeneralLayoutControlGroup.TextVisible = False
        '
        'TableLayoutControlGroup
        '
        Me.TableLayoutControlGroup.AllowCustomizeChildren = False
        Me.TableLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.TableLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutControlGroup.Name = "TableLayoutControlGroup"
        Me.TableLayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.TableLayoutControlGroup.Size = New System.Drawing.Size(793, 282)
        Me.TableLayoutControlGroup.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.TableLayoutControlGroup.Tag = ""
        Me.TableLayoutControlGroup.Text = "Tabla"
        Me.TableLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AllowHide = False
        Me.LayoutControlItem1.Control = Me.BookGridControl
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.ShowInCustomizationForm = False
        Me.LayoutControlItem1.Size = New System.Drawing.Size(722, 280)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHide = False
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(722, 78)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(69, 0)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(69, 10)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.ShowInCustomizationForm = False
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(69, 202)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AllowHide = False
        Me.LayoutControlItem3.Control = Me.AgregarSimpleButton
        Me.LayoutControlItem3.Location = New System.Drawing.Point(722, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.ShowInCustomizationForm = False
        Me.LayoutControlItem3.Size = New System.Drawing.Size(69, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AllowHide = False
        Me.LayoutControlItem4.Control = Me.EditarSimpleButton
        Me.LayoutControlItem4.Location = New System.Drawing.Point(722, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.ShowInCustomizationForm = False
        Me.LayoutControlItem4.Size = New System.Drawing.Size(69, 26)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AllowHide = False
        Me.LayoutControlItem5.Control = Me.BorrarSimpleButton
        Me.LayoutControlItem5.Location = New System.Drawing.Point(722, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.ShowInCustomizationForm = False
        Me.LayoutControlItem5.Size = New System.Drawing.Size(69, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'CaptureLayoutControlGroup
        '
        Me.CaptureLayoutControlGroup.AllowCustomizeChildren = False
        Me.CaptureLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.EmptySpaceItem2, Me.LayoutControlItem6, Me.LayoutControlItem7})
        Me.CaptureLayoutControlGroup.Location = New System.Drawing.Point(0, 282)
        Me.CaptureLayoutControlGroup.Name = "CaptureLayoutControlGroup"
        Me.CaptureLayoutControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.CaptureLayoutControlGroup.Size = New System.Drawing.Size(793, 284)
        Me.CaptureLayoutControlGroup.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.CaptureLayoutControlGroup.Text = "Captura"
        Me.CaptureLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AllowHide = False
        Me.LayoutControlItem2.Control = Me.CtrL_BookCaptureDoc
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.ShowInCustomizationForm = False
        Me.LayoutControlItem2.Size = New System.Drawing.Size(719, 282)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHide = False
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(719, 52)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(72, 0)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(72, 10)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.ShowInCustomizationForm = False
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(72, 230)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AllowHide = False
        Me.LayoutControlItem6.Control = Me.AceptarSimpleButton
        Me.LayoutControlItem6.Location = New System.Drawing.Point(719, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.ShowInCustomizationForm = False
        Me.LayoutControlItem6.Size = New System.Drawing.Size(72, 26)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AllowHide = False
        Me.LayoutControlItem7.Control = Me.CancelarSimpleButton
        Me.LayoutControlItem7.Location = New System.Drawing.Point(719, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.ShowInCustomizationForm = False
        Me.LayoutControlItem7.Size = New System.Drawing.Size(72, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'CTRL_TabularBookCapture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GeneralLayoutControl)
        Me.Name = "CTRL_TabularBookCapture"
        Me.Size = New System.Drawing.Size(793, 566)
        CType(Me.DetailsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralLayoutControl.ResumeLayout(False)
        CType(Me.GeneralLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TableLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaptureLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BorrarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EditarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AgregarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BookGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents BookGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CancelarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AceptarSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CtrL_BookCaptureDoc As CTRL_BookCapture
    Friend WithEvents GeneralLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GeneralLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TableLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CaptureLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DetailsGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
