Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC990010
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
        Dim CLS_Button1 As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC990010))
        Me.CtrL_ButtonConfig = New CTRL_ButtonConfig()
        Me.SaveSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(393, 49)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SaveSimpleButton)
        Me.ClientPanel.Controls.Add(Me.CtrL_ButtonConfig)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(393, 511)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'CtrL_ButtonConfig
        '
        Me.CtrL_ButtonConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.CtrL_ButtonConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtrL_ButtonConfig.Location = New System.Drawing.Point(0, 0)
        Me.CtrL_ButtonConfig.Name = "CtrL_ButtonConfig"
        CLS_Button1.MinetraParameters = Nothing
        Me.CtrL_ButtonConfig.ProcessInfo = CLS_Button1
        Me.CtrL_ButtonConfig.Size = New System.Drawing.Size(393, 476)
        Me.CtrL_ButtonConfig.StatusBar = Nothing
        Me.CtrL_ButtonConfig.TabIndex = 0
        '
        'SaveSimpleButton
        '
        Me.SaveSimpleButton.ImageIndex = 0
        Me.SaveSimpleButton.ImageList = Me.LargeImageCollection
        Me.SaveSimpleButton.Location = New System.Drawing.Point(154, 468)
        Me.SaveSimpleButton.Name = "SaveSimpleButton"
        Me.SaveSimpleButton.Size = New System.Drawing.Size(74, 38)
        Me.SaveSimpleButton.TabIndex = 1
        Me.SaveSimpleButton.Text = "Guardar"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(20, 20)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        '
        'xEBC990010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(393, 591)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(403, 592)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(401, 580)
        Me.Name = "xEBC990010"
        Me.ShowIcon = False
        Me.Text = "Configuracion de Procesos"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CtrL_ButtonConfig As CTRL_ButtonConfig
    Friend WithEvents SaveSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
End Class
End Namespace
