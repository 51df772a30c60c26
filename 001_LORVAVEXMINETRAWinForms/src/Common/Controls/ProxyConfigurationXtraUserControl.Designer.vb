Namespace Common.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyConfigurationXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
        Me.ProxyPassTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProxyLoginTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProxyPortTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProxyServerTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ProxyDomainTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ProxyDomainLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl4.SuspendLayout()
        CType(Me.ProxyPassTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyLoginTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyPortTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyDomainTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProxyDomainLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl4
        '
        Me.LayoutControl4.Controls.Add(Me.ProxyDomainTextEdit)
        Me.LayoutControl4.Controls.Add(Me.ProxyPassTextEdit)
        Me.LayoutControl4.Controls.Add(Me.ProxyLoginTextEdit)
        Me.LayoutControl4.Controls.Add(Me.ProxyPortTextEdit)
        Me.LayoutControl4.Controls.Add(Me.ProxyServerTextEdit)
        Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl4.Root = Me.LayoutControlGroup4
        Me.LayoutControl4.Size = New System.Drawing.Size(516, 233)
        Me.LayoutControl4.TabIndex = 1
        Me.LayoutControl4.Text = "LayoutControl4"
        '
        'ProxyPassTextEdit
        '
        Me.ProxyPassTextEdit.Location = New System.Drawing.Point(96, 108)
        Me.ProxyPassTextEdit.Name = "ProxyPassTextEdit"
        Me.ProxyPassTextEdit.Properties.UseSystemPasswordChar = True
        Me.ProxyPassTextEdit.Size = New System.Drawing.Size(196, 20)
        Me.ProxyPassTextEdit.StyleController = Me.LayoutControl4
        Me.ProxyPassTextEdit.TabIndex = 7
        '
        'ProxyLoginTextEdit
        '
        Me.ProxyLoginTextEdit.Location = New System.Drawing.Point(96, 84)
        Me.ProxyLoginTextEdit.Name = "ProxyLoginTextEdit"
        Me.ProxyLoginTextEdit.Size = New System.Drawing.Size(196, 20)
        Me.ProxyLoginTextEdit.StyleController = Me.LayoutControl4
        Me.ProxyLoginTextEdit.TabIndex = 6
        '
        'ProxyPortTextEdit
        '
        Me.ProxyPortTextEdit.Location = New System.Drawing.Point(96, 36)
        Me.ProxyPortTextEdit.Name = "ProxyPortTextEdit"
        Me.ProxyPortTextEdit.Properties.Mask.EditMask = "n0"
        Me.ProxyPortTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ProxyPortTextEdit.Size = New System.Drawing.Size(68, 20)
        Me.ProxyPortTextEdit.StyleController = Me.LayoutControl4
        Me.ProxyPortTextEdit.TabIndex = 5
        '
        'ProxyServerTextEdit
        '
        Me.ProxyServerTextEdit.Location = New System.Drawing.Point(96, 12)
        Me.ProxyServerTextEdit.Name = "ProxyServerTextEdit"
        Me.ProxyServerTextEdit.Size = New System.Drawing.Size(408, 20)
        Me.ProxyServerTextEdit.StyleController = Me.LayoutControl4
        Me.ProxyServerTextEdit.TabIndex = 4
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.EmptySpaceItem11, Me.EmptySpaceItem13, Me.ProxyDomainLayoutControlItem})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(516, 233)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ProxyServerTextEdit
        Me.LayoutControlItem15.CustomizationFormText = "Servidor:"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(496, 24)
        Me.LayoutControlItem15.Text = "Servidor:"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(81, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ProxyPortTextEdit
        Me.LayoutControlItem19.CustomizationFormText = "Puerto:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(156, 24)
        Me.LayoutControlItem19.Text = "Puerto:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(81, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ProxyLoginTextEdit
        Me.LayoutControlItem20.CustomizationFormText = "Proxy Login:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(284, 24)
        Me.LayoutControlItem20.Text = "Proxy Login:"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(81, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ProxyPassTextEdit
        Me.LayoutControlItem21.CustomizationFormText = "Proxy Password:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(284, 117)
        Me.LayoutControlItem21.Text = "Proxy Password:"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(81, 13)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(156, 24)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(340, 24)
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.AllowHotTrack = False
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(284, 72)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(212, 141)
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'ProxyDomainTextEdit
        '
        Me.ProxyDomainTextEdit.Location = New System.Drawing.Point(96, 60)
        Me.ProxyDomainTextEdit.Name = "ProxyDomainTextEdit"
        Me.ProxyDomainTextEdit.Properties.MaxLength = 50
        Me.ProxyDomainTextEdit.Size = New System.Drawing.Size(408, 20)
        Me.ProxyDomainTextEdit.StyleController = Me.LayoutControl4
        Me.ProxyDomainTextEdit.TabIndex = 8
        '
        'ProxyDomainLayoutControlItem
        '
        Me.ProxyDomainLayoutControlItem.Control = Me.ProxyDomainTextEdit
        Me.ProxyDomainLayoutControlItem.CustomizationFormText = "Dominio:"
        Me.ProxyDomainLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.ProxyDomainLayoutControlItem.Name = "ProxyDomainLayoutControlItem"
        Me.ProxyDomainLayoutControlItem.Size = New System.Drawing.Size(496, 24)
        Me.ProxyDomainLayoutControlItem.Text = "Dominio:"
        Me.ProxyDomainLayoutControlItem.TextSize = New System.Drawing.Size(81, 13)
        '
        'ProxyConfigurationXtraUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl4)
        Me.Name = "ProxyConfigurationXtraUserControl"
        Me.Size = New System.Drawing.Size(516, 233)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.ProxyPassTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyLoginTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyPortTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyServerTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyDomainTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProxyDomainLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ProxyPassTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProxyLoginTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProxyPortTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProxyServerTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem13 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ProxyDomainTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ProxyDomainLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
End Namespace
