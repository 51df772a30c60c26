Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents FieldNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents FieldTypesNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents ClaveNavBarItem As DevExpress.XtraNavBar.NavBarItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.FieldNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.FieldTypesNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.ClaveNavBarItem = New DevExpress.XtraNavBar.NavBarItem()
        CType(Me.FieldNavBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(109, 40)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(150, 150)
        Me.CrystalReportViewer1.TabIndex = 2
        '
        'FieldNavBarControl
        '
        Me.FieldNavBarControl.ActiveGroup = Me.FieldTypesNavBarGroup
        Me.FieldNavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.FieldTypesNavBarGroup})
        Me.FieldNavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.ClaveNavBarItem})
        Me.FieldNavBarControl.Location = New System.Drawing.Point(344, 12)
        Me.FieldNavBarControl.Name = "FieldNavBarControl"
        Me.FieldNavBarControl.Size = New System.Drawing.Size(140, 300)
        Me.FieldNavBarControl.TabIndex = 3
        Me.FieldNavBarControl.Text = "NavBarControl1"
        '
        'FieldTypesNavBarGroup
        '
        Me.FieldTypesNavBarGroup.Caption = "Tipos de Campos"
        Me.FieldTypesNavBarGroup.Expanded = True
        Me.FieldTypesNavBarGroup.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.ClaveNavBarItem)})
        Me.FieldTypesNavBarGroup.Name = "FieldTypesNavBarGroup"
        '
        'ClaveNavBarItem
        '
        Me.ClaveNavBarItem.Caption = "Clave"
        Me.ClaveNavBarItem.LargeImage = CType(resources.GetObject("ClaveNavBarItem.LargeImage"), System.Drawing.Image)
        Me.ClaveNavBarItem.Name = "ClaveNavBarItem"
        ToolTipTitleItem2.Text = "Clave"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Ellja un campo Clave para cuando quiera almacenar datos unicos e irrepetibles en " &
    "el book o para cuando quiera relacionar con otros books."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        Me.ClaveNavBarItem.SuperTip = SuperToolTip3
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(714, 264)
        Me.Controls.Add(Me.FieldNavBarControl)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.FieldNavBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
