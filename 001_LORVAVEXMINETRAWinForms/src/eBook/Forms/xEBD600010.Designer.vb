Namespace eBOOK.Forms
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class xEBD600010
        Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Friend WithEvents AgregarBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents EditarBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents BorrarBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
        Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        Friend WithEvents CtrL_Schedules1 As Controls.CTRL_Schedules
        Friend WithEvents EjecutarBarButtonItem As DevExpress.XtraBars.BarButtonItem
        Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD600010))
            Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.AgregarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.EditarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.BorrarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.CtrL_Schedules1 = New LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Schedules()
            Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.EjecutarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AgregarBarButtonItem, Me.EditarBarButtonItem, Me.BorrarBarButtonItem, Me.EjecutarBarButtonItem})
            Me.RibbonControl.MaxItemId = 13
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
            Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
            Me.RibbonControl.SearchEditItem.EditWidth = 150
            Me.RibbonControl.SearchEditItem.Id = -5000
            Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.[False]
            Me.RibbonControl.Size = New System.Drawing.Size(798, 141)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.CtrL_Schedules1)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 141)
            Me.ClientPanel.Size = New System.Drawing.Size(798, 434)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
            '
            'RibbonPage1
            '
            Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup2})
            Me.RibbonPage1.Name = "RibbonPage1"
            Me.RibbonPage1.Text = "Opciones"
            '
            'RibbonPageGroup1
            '
            Me.RibbonPageGroup1.ItemLinks.Add(Me.AgregarBarButtonItem)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.EditarBarButtonItem)
            Me.RibbonPageGroup1.ItemLinks.Add(Me.BorrarBarButtonItem)
            Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
            Me.RibbonPageGroup1.Text = "ABC"
            '
            'AgregarBarButtonItem
            '
            Me.AgregarBarButtonItem.Caption = "Agregar"
            Me.AgregarBarButtonItem.Id = 9
            Me.AgregarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("AgregarBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
            Me.AgregarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("AgregarBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
            Me.AgregarBarButtonItem.Name = "AgregarBarButtonItem"
            '
            'EditarBarButtonItem
            '
            Me.EditarBarButtonItem.Caption = "Editar"
            Me.EditarBarButtonItem.Id = 10
            Me.EditarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("EditarBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
            Me.EditarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("EditarBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
            Me.EditarBarButtonItem.Name = "EditarBarButtonItem"
            '
            'BorrarBarButtonItem
            '
            Me.BorrarBarButtonItem.Caption = "Borrar"
            Me.BorrarBarButtonItem.Id = 11
            Me.BorrarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("BorrarBarButtonItem.ImageOptions.Image"), System.Drawing.Image)
            Me.BorrarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("BorrarBarButtonItem.ImageOptions.LargeImage"), System.Drawing.Image)
            Me.BorrarBarButtonItem.Name = "BorrarBarButtonItem"
            '
            'CtrL_Schedules1
            '
            Me.CtrL_Schedules1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CtrL_Schedules1.Location = New System.Drawing.Point(0, 0)
            Me.CtrL_Schedules1.Name = "CtrL_Schedules1"
            Me.CtrL_Schedules1.Size = New System.Drawing.Size(798, 434)
            Me.CtrL_Schedules1.TabIndex = 0
            '
            'RibbonPageGroup2
            '
            Me.RibbonPageGroup2.ItemLinks.Add(Me.EjecutarBarButtonItem)
            Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
            Me.RibbonPageGroup2.Text = "Otras opciones"
            '
            'EjecutarBarButtonItem
            '
            Me.EjecutarBarButtonItem.Caption = "Ejecutar"
            Me.EjecutarBarButtonItem.Id = 12
            Me.EjecutarBarButtonItem.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
            Me.EjecutarBarButtonItem.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
            Me.EjecutarBarButtonItem.Name = "EjecutarBarButtonItem"
            '
            'xEBD600010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(798, 599)
            Me.DescripcionFormulario = "Formulario para configurar reportes de tipo calendario"
            Me.FechaCreacionFormulario = New Date(2021, 1, 14, 13, 0, 0, 0)
            Me.IconOptions.Icon = CType(resources.GetObject("xEBD600010.IconOptions.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.Name = "xEBD600010"
            Me.ProgramadorAutor = "Juan Pérez López"
            Me.Text = "CALENDARIOS"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

    End Class
End Namespace
