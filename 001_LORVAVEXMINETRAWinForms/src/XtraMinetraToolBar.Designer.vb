<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraMinetraToolBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraMinetraToolBar))
        Me.components = New System.ComponentModel.Container()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.bbtnAyuda = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnCalculadora = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnCalendario = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnCorreo = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnContactos = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnSoporte = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.NewsBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnAgenda = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.bbtnPassword = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarLargeButtonItem9 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.BarLargeButtonItem10 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.NewsLetterBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.LargeImage = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Tools", New System.Guid("0256d546-8018-4b9d-b233-27891e971f34"))})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbtnAyuda, Me.bbtnCalculadora, Me.bbtnCalendario, Me.bbtnCorreo, Me.bbtnContactos, Me.bbtnSoporte, Me.bbtnAgenda, Me.bbtnPassword, Me.BarLargeButtonItem9, Me.BarLargeButtonItem10, Me.NewsLetterBarLargeButtonItem, Me.ExitBarLargeButtonItem, Me.NewsBarLargeButtonItem})
        Me.BarManager1.LargeImages = Me.LargeImage
        Me.BarManager1.MaxItemId = 13
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Options.UseTextOptions = True
        Me.Bar1.BarAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.Bar1.BarName = "Herramientas"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Left
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnAyuda), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnCalculadora), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnCalendario), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnCorreo), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnContactos), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnSoporte), New DevExpress.XtraBars.LinkPersistInfo(Me.NewsBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnAgenda), New DevExpress.XtraBars.LinkPersistInfo(Me.bbtnPassword), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'bbtnAyuda
        '
        Me.bbtnAyuda.Caption = "Ayuda"
        Me.bbtnAyuda.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnAyuda.Id = 0
        Me.bbtnAyuda.LargeImageIndex = 0
        Me.bbtnAyuda.Name = "bbtnAyuda"
        Me.bbtnAyuda.ShowCaptionOnBar = False
        ToolTipTitleItem1.Text = "Ayuda de Teclas"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Abre una pantalla que lo guiara en el uso de las teclas especiales para uso de la" & _
    "s herramientas de minetra."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bbtnAyuda.SuperTip = SuperToolTip1
        '
        'bbtnCalculadora
        '
        Me.bbtnCalculadora.Caption = "Calculadora"
        Me.bbtnCalculadora.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnCalculadora.Id = 1
        Me.bbtnCalculadora.LargeImageIndex = 1
        Me.bbtnCalculadora.Name = "bbtnCalculadora"
        Me.bbtnCalculadora.ShowCaptionOnBar = False
        ToolTipTitleItem3.Text = "Sumadora"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Obtenga acceso a una sumadora."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.bbtnCalculadora.SuperTip = SuperToolTip2
        '
        'bbtnCalendario
        '
        Me.bbtnCalendario.Caption = "Calendario"
        Me.bbtnCalendario.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnCalendario.Id = 2
        Me.bbtnCalendario.LargeImageIndex = 17
        Me.bbtnCalendario.Name = "bbtnCalendario"
        Me.bbtnCalendario.ShowCaptionOnBar = False
        ToolTipTitleItem5.Text = "Calendario"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Abre un calendario"
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.bbtnCalendario.SuperTip = SuperToolTip3
        '
        'bbtnCorreo
        '
        Me.bbtnCorreo.Caption = "Correo"
        Me.bbtnCorreo.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnCorreo.Id = 3
        Me.bbtnCorreo.LargeImageIndex = 15
        Me.bbtnCorreo.Name = "bbtnCorreo"
        Me.bbtnCorreo.ShowCaptionOnBar = False
        ToolTipTitleItem7.Text = "Envio de correo"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Abre el administrador de correos internos del sistema. Puede enviar un correo o l" & _
    "eer su bandeja de entrada de correos internos."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.bbtnCorreo.SuperTip = SuperToolTip4
        '
        'bbtnContactos
        '
        Me.bbtnContactos.Caption = "Contactos"
        Me.bbtnContactos.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnContactos.Id = 4
        Me.bbtnContactos.LargeImageIndex = 13
        Me.bbtnContactos.Name = "bbtnContactos"
        Me.bbtnContactos.ShowCaptionOnBar = False
        ToolTipTitleItem9.Text = "Directorio"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Abre un directorio de contactos comunes para todos los usuarios que tienen acceso" & _
    " a este sistema."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.bbtnContactos.SuperTip = SuperToolTip5
        '
        'bbtnSoporte
        '
        Me.bbtnSoporte.Caption = "Soporte"
        Me.bbtnSoporte.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnSoporte.Id = 5
        Me.bbtnSoporte.LargeImageIndex = 5
        Me.bbtnSoporte.Name = "bbtnSoporte"
        Me.bbtnSoporte.ShowCaptionOnBar = False
        ToolTipTitleItem11.Text = "Preguntas Frecuentes"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Abre una pantalla para almacenar las preguntas frecuentes del sistema."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.bbtnSoporte.SuperTip = SuperToolTip6
        '
        'NewsBarLargeButtonItem
        '
        Me.NewsBarLargeButtonItem.Caption = "Productos"
        Me.NewsBarLargeButtonItem.Id = 12
        Me.NewsBarLargeButtonItem.LargeImageIndex = 12
        Me.NewsBarLargeButtonItem.Name = "NewsBarLargeButtonItem"
        Me.NewsBarLargeButtonItem.ShowCaptionOnBar = False
        ToolTipTitleItem13.Text = "Productos"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Ve una pantalla con un listado de productos que ofrecemos."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.NewsBarLargeButtonItem.SuperTip = SuperToolTip7
        '
        'bbtnAgenda
        '
        Me.bbtnAgenda.Caption = "Agenda"
        Me.bbtnAgenda.CategoryGuid = New System.Guid("0256d546-8018-4b9d-b233-27891e971f34")
        Me.bbtnAgenda.Id = 6
        Me.bbtnAgenda.LargeImageIndex = 9
        Me.bbtnAgenda.Name = "bbtnAgenda"
        Me.bbtnAgenda.ShowCaptionOnBar = False
        ToolTipTitleItem15.Text = "Agenda"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Abre la agenda de actividades del sistema."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.bbtnAgenda.SuperTip = SuperToolTip8
        '
        'bbtnPassword
        '
        Me.bbtnPassword.Caption = "Cambio Contraseña"
        Me.bbtnPassword.Id = 7
        Me.bbtnPassword.LargeImageIndex = 7
        Me.bbtnPassword.Name = "bbtnPassword"
        Me.bbtnPassword.ShowCaptionOnBar = False
        ToolTipTitleItem17.Text = "Cambio de Contraseña"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Abre una pantalla para poder cambiar la contraseña de acceso al sistema."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.bbtnPassword.SuperTip = SuperToolTip9
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 11
        Me.ExitBarLargeButtonItem.LargeImageIndex = 8
        Me.ExitBarLargeButtonItem.Name = "ExitBarLargeButtonItem"
        Me.ExitBarLargeButtonItem.ShowCaptionOnBar = False
        ToolTipTitleItem19.Text = "Salir"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Cerrar la sesion actual o salir del programa."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.ExitBarLargeButtonItem.SuperTip = SuperToolTip10
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(47, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 473)
        Me.barDockControlBottom.Size = New System.Drawing.Size(47, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(47, 473)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(47, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 473)
        '
        'BarLargeButtonItem9
        '
        Me.BarLargeButtonItem9.Caption = "Ayuda"
        Me.BarLargeButtonItem9.Id = 8
        Me.BarLargeButtonItem9.Name = "BarLargeButtonItem9"
        '
        'BarLargeButtonItem10
        '
        Me.BarLargeButtonItem10.Caption = "Calculadora"
        Me.BarLargeButtonItem10.Id = 9
        Me.BarLargeButtonItem10.Name = "BarLargeButtonItem10"
        '
        'NewsLetterBarLargeButtonItem
        '
        Me.NewsLetterBarLargeButtonItem.Caption = "Calendario"
        Me.NewsLetterBarLargeButtonItem.Id = 10
        Me.NewsLetterBarLargeButtonItem.LargeImageIndex = 4
        Me.NewsLetterBarLargeButtonItem.Name = "NewsLetterBarLargeButtonItem"
        '
        'LargeImage
        '
        Me.LargeImage.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "Help Dynamic_32x32.png")
        Me.LargeImage.Images.SetKeyName(1, "Calculator_32x32.png")
        Me.LargeImage.Images.SetKeyName(2, "Calender New_32x32.png")
        Me.LargeImage.Images.SetKeyName(3, "Email Edit 2_32x32.png")
        Me.LargeImage.Images.SetKeyName(4, "CardHolder 2_32x32.png")
        Me.LargeImage.Images.SetKeyName(5, "Help File_32x32.png")
        Me.LargeImage.Images.SetKeyName(6, "Task_32x32.png")
        Me.LargeImage.Images.SetKeyName(7, "Key 4_32x32.png")
        Me.LargeImage.Images.SetKeyName(8, "Logout.png")
        Me.LargeImage.Images.SetKeyName(9, "File Documents Edit.png")
        Me.LargeImage.Images.SetKeyName(10, "News.png")
        Me.LargeImage.Images.SetKeyName(11, "1359006352_rssshop.png")
        Me.LargeImage.Images.SetKeyName(12, "1362615696_Favorites.png")
        Me.LargeImage.Images.SetKeyName(13, "1363739795_Address Book.png")
        Me.LargeImage.Images.SetKeyName(14, "1364361119_Help.png")
        Me.LargeImage.Images.SetKeyName(15, "1371869658_email_open.png")
        Me.LargeImage.Images.SetKeyName(16, "1371869762_Keychain Access.png")
        Me.LargeImage.Images.SetKeyName(17, "1371869826_schedule.png")
        '
        'XtraMinetraToolBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "XtraMinetraToolBar"
        Me.Size = New System.Drawing.Size(47, 473)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LargeImage As DevExpress.Utils.ImageCollection
    Friend WithEvents bbtnAyuda As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnCalculadora As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnCalendario As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnCorreo As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnContactos As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnSoporte As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnAgenda As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents bbtnPassword As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem9 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLargeButtonItem10 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents NewsLetterBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents NewsBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
End Class
