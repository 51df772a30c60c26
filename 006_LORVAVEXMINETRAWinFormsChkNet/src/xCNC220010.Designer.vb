<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCNC220010
    Inherits eBookGeneralRibbonForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCNC220010))
        Me.MessageGridControl = New DevExpress.XtraGrid.GridControl()
        Me.MessageGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.HeaderPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.FooterPanelControl = New DevExpress.XtraEditors.PanelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessageGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessageGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeaderPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FooterPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 53)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MessageGridControl)
        Me.ClientPanel.Controls.Add(Me.FooterPanelControl)
        Me.ClientPanel.Controls.Add(Me.HeaderPanelControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 53)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 491)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'MessageGridControl
        '
        Me.MessageGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageGridControl.Location = New System.Drawing.Point(0, 72)
        Me.MessageGridControl.MainView = Me.MessageGridView
        Me.MessageGridControl.MenuManager = Me.RibbonControl
        Me.MessageGridControl.Name = "MessageGridControl"
        Me.MessageGridControl.Size = New System.Drawing.Size(782, 319)
        Me.MessageGridControl.TabIndex = 0
        Me.MessageGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.MessageGridView})
        '
        'MessageGridView
        '
        Me.MessageGridView.GridControl = Me.MessageGridControl
        Me.MessageGridView.Name = "MessageGridView"
        '
        'HeaderPanelControl
        '
        Me.HeaderPanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanelControl.Name = "HeaderPanelControl"
        Me.HeaderPanelControl.Size = New System.Drawing.Size(782, 72)
        Me.HeaderPanelControl.TabIndex = 1
        '
        'FooterPanelControl
        '
        Me.FooterPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPanelControl.Location = New System.Drawing.Point(0, 391)
        Me.FooterPanelControl.Name = "FooterPanelControl"
        Me.FooterPanelControl.Size = New System.Drawing.Size(782, 100)
        Me.FooterPanelControl.TabIndex = 2
        '
        'xCNC220010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCNC220010"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessageGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessageGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeaderPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FooterPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MessageGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents MessageGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents HeaderPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FooterPanelControl As DevExpress.XtraEditors.PanelControl
End Class
