Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD380010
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
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD380010))
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.GruposFirmantesBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EjecutarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.MenusVisualesRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.ABCRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BotonesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.LinkBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.BotonBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FocoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PropiedadesContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BorrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropiedadesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.LargeImageCollection,System.ComponentModel.ISupportInitialize).BeginInit
        Me.PropiedadesContextMenuStrip.SuspendLayout
        Me.SuspendLayout
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.DeleteBarButtonItem, Me.EjecutarBarButtonItem, Me.GruposFirmantesBarButtonItem, Me.LinkBarButtonItem, Me.BotonBarButtonItem, Me.FocoBarButtonItem, Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 23
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.MenusVisualesRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = false
        '
        'ClientPanel
        '
        Me.ClientPanel.AllowDrop = true
        Me.ClientPanel.ContentImage = CType(resources.GetObject("ClientPanel.ContentImage"),System.Drawing.Image)
        Me.ClientPanel.ContentImageAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Id = 8
        Me.AddBarButtonItem.LargeImageIndex = 11
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem1.Text = "Agregar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Permite agregar una configuracion de catalagos."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.AddBarButtonItem.SuperTip = SuperToolTip1
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Id = 9
        Me.EditBarButtonItem.LargeImageIndex = 13
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem3.Text = "Editar"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Permite Editar la configuracion del catalago seleccionado del grid."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.EditBarButtonItem.SuperTip = SuperToolTip2
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Borrar"
        Me.DeleteBarButtonItem.Id = 10
        Me.DeleteBarButtonItem.LargeImageIndex = 12
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        ToolTipTitleItem5.Text = "Borrar"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Mendiante esta opcion eliminaras el catalago seleccionado."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.DeleteBarButtonItem.SuperTip = SuperToolTip3
        '
        'GruposFirmantesBarButtonItem
        '
        Me.GruposFirmantesBarButtonItem.Caption = "Configuracion de Botones"
        Me.GruposFirmantesBarButtonItem.Id = 15
        Me.GruposFirmantesBarButtonItem.LargeImageIndex = 7
        Me.GruposFirmantesBarButtonItem.Name = "GruposFirmantesBarButtonItem"
        '
        'EjecutarBarButtonItem
        '
        Me.EjecutarBarButtonItem.Caption = "Ejecutar"
        Me.EjecutarBarButtonItem.Id = 14
        Me.EjecutarBarButtonItem.LargeImageIndex = 6
        Me.EjecutarBarButtonItem.Name = "EjecutarBarButtonItem"
        ToolTipTitleItem7.Text = "Ejecutar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Permite hacer modificaciones a la configuracion del catalago en forma de arbol j"& _ 
    "erárquico."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.EjecutarBarButtonItem.SuperTip = SuperToolTip4
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"),DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "1377201756_AutocompleteEdit.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "1377201756_AutocompleteAdd.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "1377201756_Autocompletedeleted.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "1377297765_Perspective Button - Go.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "groups_folder.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Report Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Report Edit.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Report Information 2.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "Pictures Add.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Pictures Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Pictures Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Bulb On.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Global Settings.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Earth.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "b1.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "f3.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "link-flag-png-image-69583.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Save 2.png")
        '
        'MenusVisualesRibbonPage
        '
        Me.MenusVisualesRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ABCRibbonPageGroup, Me.BotonesRibbonPageGroup})
        Me.MenusVisualesRibbonPage.Name = "MenusVisualesRibbonPage"
        Me.MenusVisualesRibbonPage.Text = "Menus Visuales"
        '
        'ABCRibbonPageGroup
        '
        Me.ABCRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.ABCRibbonPageGroup.Name = "ABCRibbonPageGroup"
        Me.ABCRibbonPageGroup.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 22
        Me.SaveBarButtonItem.LargeImageIndex = 20
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem9.Text = "Guardar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Guardar la configuración de botones actual."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip5
        '
        'BotonesRibbonPageGroup
        '
        Me.BotonesRibbonPageGroup.ItemLinks.Add(Me.LinkBarButtonItem)
        Me.BotonesRibbonPageGroup.ItemLinks.Add(Me.BotonBarButtonItem)
        Me.BotonesRibbonPageGroup.ItemLinks.Add(Me.FocoBarButtonItem)
        Me.BotonesRibbonPageGroup.Name = "BotonesRibbonPageGroup"
        Me.BotonesRibbonPageGroup.Text = "Botones"
        '
        'LinkBarButtonItem
        '
        Me.LinkBarButtonItem.Caption = "Link"
        Me.LinkBarButtonItem.Id = 19
        Me.LinkBarButtonItem.LargeImageIndex = 19
        Me.LinkBarButtonItem.Name = "LinkBarButtonItem"
        ToolTipTitleItem11.Text = "Link"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Agrega un link para que se dispare una opción en base a un link."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.LinkBarButtonItem.SuperTip = SuperToolTip6
        '
        'BotonBarButtonItem
        '
        Me.BotonBarButtonItem.Caption = "Botón"
        Me.BotonBarButtonItem.Id = 20
        Me.BotonBarButtonItem.LargeImageIndex = 17
        Me.BotonBarButtonItem.Name = "BotonBarButtonItem"
        ToolTipTitleItem13.Text = "Botón"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Agrega un botón a la imagen."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.BotonBarButtonItem.SuperTip = SuperToolTip7
        '
        'FocoBarButtonItem
        '
        Me.FocoBarButtonItem.Caption = "Foco"
        Me.FocoBarButtonItem.Id = 21
        Me.FocoBarButtonItem.LargeImageIndex = 18
        Me.FocoBarButtonItem.Name = "FocoBarButtonItem"
        ToolTipTitleItem15.Text = "Foco"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Agrega un Foco a la imagen."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.FocoBarButtonItem.SuperTip = SuperToolTip8
        '
        'PropiedadesContextMenuStrip
        '
        Me.PropiedadesContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BorrarToolStripMenuItem, Me.ToolStripMenuItem2, Me.PropiedadesToolStripMenuItem})
        Me.PropiedadesContextMenuStrip.Name = "PropiedadesContextMenuStrip"
        Me.PropiedadesContextMenuStrip.Size = New System.Drawing.Size(140, 54)
        '
        'BorrarToolStripMenuItem
        '
        Me.BorrarToolStripMenuItem.Name = "BorrarToolStripMenuItem"
        Me.BorrarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.BorrarToolStripMenuItem.Text = "Borrar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(136, 6)
        '
        'PropiedadesToolStripMenuItem
        '
        Me.PropiedadesToolStripMenuItem.Name = "PropiedadesToolStripMenuItem"
        Me.PropiedadesToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PropiedadesToolStripMenuItem.Text = "Propiedades"
        '
        'xEBD380010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD380010"
        Me.Text = "Edición de Botones para Menu Visual"
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ClientPanel,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.GeneralSmallImageCollection,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RepositoryItemProgressBar1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LargeImageCollection,System.ComponentModel.ISupportInitialize).EndInit
        Me.PropiedadesContextMenuStrip.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents AddBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EditBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DeleteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents EjecutarBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GruposFirmantesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LinkBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BotonBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FocoBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MenusVisualesRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents BotonesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PropiedadesContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BorrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropiedadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
