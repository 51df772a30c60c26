Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBA110012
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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBA110012))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.Field5LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.FilterTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Field5TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Field1TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Field4LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Field2TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Field4TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Field3TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.BookTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.NameLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BookLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field5TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field1TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field2TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field4TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field3TextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.AutoSizeItems = True
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaximumSize = New System.Drawing.Size(598, 114)
        Me.RibbonControl.MaxItemId = 9
        Me.RibbonControl.PageHeaderItemLinks.Add(Me.ExitBarButtonItem)
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(598, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.Field5LabelControl)
        Me.ClientPanel.Controls.Add(Me.FilterTextEdit)
        Me.ClientPanel.Controls.Add(Me.BookLabelControl)
        Me.ClientPanel.Controls.Add(Me.Field5TextEdit)
        Me.ClientPanel.Controls.Add(Me.LabelControl1)
        Me.ClientPanel.Controls.Add(Me.Field1TextEdit)
        Me.ClientPanel.Controls.Add(Me.NameLabelControl)
        Me.ClientPanel.Controls.Add(Me.Field4LabelControl)
        Me.ClientPanel.Controls.Add(Me.LabelControl2)
        Me.ClientPanel.Controls.Add(Me.Field2TextEdit)
        Me.ClientPanel.Controls.Add(Me.BookTextEdit)
        Me.ClientPanel.Controls.Add(Me.Field4TextEdit)
        Me.ClientPanel.Controls.Add(Me.LabelControl3)
        Me.ClientPanel.Controls.Add(Me.Field3TextEdit)
        Me.ClientPanel.Controls.Add(Me.NameTextEdit)
        Me.ClientPanel.Controls.Add(Me.LabelControl4)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(598, 166)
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
        Me.RibbonPage1.Text = "Configuración"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 1
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite guardar la configuración de ayuda realizada."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'Field5LabelControl
        '
        Me.Field5LabelControl.Location = New System.Drawing.Point(502, 75)
        Me.Field5LabelControl.Name = "Field5LabelControl"
        Me.Field5LabelControl.Size = New System.Drawing.Size(46, 13)
        Me.Field5LabelControl.TabIndex = 53
        Me.Field5LabelControl.Text = "Campo 5:"
        '
        'FilterTextEdit
        '
        Me.FilterTextEdit.Location = New System.Drawing.Point(162, 127)
        Me.FilterTextEdit.Name = "FilterTextEdit"
        Me.FilterTextEdit.Size = New System.Drawing.Size(204, 20)
        Me.FilterTextEdit.TabIndex = 43
        '
        'Field5TextEdit
        '
        Me.Field5TextEdit.Location = New System.Drawing.Point(476, 94)
        Me.Field5TextEdit.Name = "Field5TextEdit"
        Me.Field5TextEdit.Properties.MaxLength = 50
        Me.Field5TextEdit.Size = New System.Drawing.Size(108, 20)
        Me.Field5TextEdit.TabIndex = 52
        '
        'Field1TextEdit
        '
        Me.Field1TextEdit.Location = New System.Drawing.Point(19, 94)
        Me.Field1TextEdit.Name = "Field1TextEdit"
        Me.Field1TextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.Field1TextEdit.Properties.MaxLength = 50
        Me.Field1TextEdit.Size = New System.Drawing.Size(108, 20)
        Me.Field1TextEdit.TabIndex = 40
        '
        'Field4LabelControl
        '
        Me.Field4LabelControl.Location = New System.Drawing.Point(388, 75)
        Me.Field4LabelControl.Name = "Field4LabelControl"
        Me.Field4LabelControl.Size = New System.Drawing.Size(46, 13)
        Me.Field4LabelControl.TabIndex = 51
        Me.Field4LabelControl.Text = "Campo 4:"
        '
        'Field2TextEdit
        '
        Me.Field2TextEdit.Location = New System.Drawing.Point(133, 94)
        Me.Field2TextEdit.Name = "Field2TextEdit"
        Me.Field2TextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.Field2TextEdit.Properties.MaxLength = 50
        Me.Field2TextEdit.Size = New System.Drawing.Size(108, 20)
        Me.Field2TextEdit.TabIndex = 41
        '
        'Field4TextEdit
        '
        Me.Field4TextEdit.Location = New System.Drawing.Point(362, 94)
        Me.Field4TextEdit.Name = "Field4TextEdit"
        Me.Field4TextEdit.Properties.MaxLength = 50
        Me.Field4TextEdit.Size = New System.Drawing.Size(108, 20)
        Me.Field4TextEdit.TabIndex = 50
        '
        'Field3TextEdit
        '
        Me.Field3TextEdit.Location = New System.Drawing.Point(248, 94)
        Me.Field3TextEdit.Name = "Field3TextEdit"
        Me.Field3TextEdit.Properties.MaxLength = 50
        Me.Field3TextEdit.Size = New System.Drawing.Size(108, 20)
        Me.Field3TextEdit.TabIndex = 42
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(127, 130)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl4.TabIndex = 49
        Me.LabelControl4.Text = "Filtro:"
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(162, 16)
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.NameTextEdit.Properties.MaxLength = 40
        Me.NameTextEdit.Size = New System.Drawing.Size(204, 20)
        Me.NameTextEdit.TabIndex = 38
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(274, 75)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl3.TabIndex = 48
        Me.LabelControl3.Text = "Campo 3:"
        '
        'BookTextEdit
        '
        Me.BookTextEdit.Location = New System.Drawing.Point(162, 42)
        Me.BookTextEdit.Name = "BookTextEdit"
        Me.BookTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BookTextEdit.Properties.MaxLength = 30
        Me.BookTextEdit.Size = New System.Drawing.Size(204, 20)
        Me.BookTextEdit.TabIndex = 39
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(164, 75)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl2.TabIndex = 47
        Me.LabelControl2.Text = "Campo 2:"
        '
        'NameLabelControl
        '
        Me.NameLabelControl.Location = New System.Drawing.Point(55, 19)
        Me.NameLabelControl.Name = "NameLabelControl"
        Me.NameLabelControl.Size = New System.Drawing.Size(100, 13)
        Me.NameLabelControl.TabIndex = 44
        Me.NameLabelControl.Text = "Nombre de la ayuda:"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(50, 75)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl1.TabIndex = 46
        Me.LabelControl1.Text = "Campo 1:"
        '
        'BookLabelControl
        '
        Me.BookLabelControl.Location = New System.Drawing.Point(128, 45)
        Me.BookLabelControl.Name = "BookLabelControl"
        Me.BookLabelControl.Size = New System.Drawing.Size(27, 13)
        Me.BookLabelControl.TabIndex = 45
        Me.BookLabelControl.Text = "Book:"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save.png")
        '
        'xEBA110012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(598, 341)
        Me.Name = "xEBA110012"
        Me.Text = "Configuración de Ayuda"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field5TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field1TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field2TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field4TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field3TextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Field5LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents FilterTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Field5TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Field1TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Field4LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Field2TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Field4TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Field3TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem

End Class
End Namespace
