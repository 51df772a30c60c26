Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.Interfaces
Public Class eBookGeneralRibbonForm
    Implements LORVAVEX.EVRERA.Interfaces.iDocumentable

    Protected bStart As Boolean = True
    Protected bEnableEvents As Boolean = True
    ''' <summary>
    ''' An empty value means no form-specific documentation URL.
    ''' </summary>
    Private m_UrlDocumentation As String = ""
    Public Property UrlDocumentation() As String Implements iDocumentable.UrlDocumentation
        Get
            Return Me.m_UrlDocumentation
        End Get
        Set(ByVal Value As String)
            Me.m_UrlDocumentation = Value
        End Set
    End Property

    Public Property ProgramadorAutor() As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.ProgramadorAutor
    Public Property FechaCreacionFormulario() As Date Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.FechaCreacionFormulario
    Public Property DescripcionFormulario() As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.DescripcionFormulario
    Public Property ProgramadorUltimaModificacion() As String Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.ProgramadorUltimaModificacion
    Public Property FechaModificacionFormulario() As Date Implements LORVAVEX.EVRERA.Interfaces.iDocumentable.FechaModificacionFormulario
    Private m_ShowMiscelaneosGroup As Boolean = True
    ''' <summary>
    ''' Indica si se muestra el grupo miscelaneo dentro del formulario
    ''' </summary>
    Public Property ShowMiscelaneosGroup() As Boolean
        Get
            Return Me.m_ShowMiscelaneosGroup
        End Get
        Set(ByVal value As Boolean)
            Me.m_ShowMiscelaneosGroup = value
        End Set
    End Property
    Private m_AllowGenericDocumentation As Boolean = True
    ''' <summary>
    ''' Permite mostrar un documento no existente o inexistente
    ''' </summary>
    ''' <remarks>Esta propiedad permite que si no hay ninguna documentación para esta forma, me
    ''' muestre documentación genérica</remarks>
    Public Property AllowGenericDocumentation() As Boolean
        Get
            Return Me.m_AllowGenericDocumentation
        End Get
        Set(ByVal value As Boolean)
            Me.m_AllowGenericDocumentation = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing disables all layout saving and restoring for this form.
    ''' </summary>
    Private m_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Obtiene el el ligamiento con el control Grid
    ''' </summary>
    ''' <remarks>
    ''' Esta propiedad permite guardar y restablecer los valores que estén almacenados
    ''' para el Grid que se utiliza en este formulario. 
    '''  Si esta propiedad tiene un valor, y cerramos la forma, se guardan los valores de configuración del grid
    '''  en un archivo con la siguiente estructura 
    ''' carpeta temporal del programa + GridConfiguration \ nombre de la forma + "La cantidad de archivos en la carpeta temporal".xml
    ''' Al activar la forma se guarda una copia original si no existe, 
    ''' y si ya existe el archivo para esta forma se restablecen los valores de las columnas, ese el alcance de esta propieddad.
    ''' </remarks>
    Public Property GridView() As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return Me.m_GridView
        End Get
        Set(ByVal value As DevExpress.XtraGrid.Views.Grid.GridView)
            Me.m_GridView = value
        End Set
    End Property
    ReadOnly Property tmpMinetraPath As String
        Get
            Return Me.SetTmpFolderMinetra
        End Get
    End Property

    Private m_GridLayoutApplied As Boolean = False
    ''' <summary>
    ''' Activated fires every time this form regains focus, not only on first show. So the saved
    ''' layout is applied only on the first activation that has a grid.
    ''' </summary>
    Private Sub eBookGeneralRibbonForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not Me.m_GridLayoutApplied AndAlso Me.m_GridView IsNot Nothing Then
            Me.m_GridLayoutApplied = True
            Me.SetGeneralGridControl()
        End If
    End Sub

    Protected Sub eBookGeneralRibbonForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Control AndAlso e.KeyCode = Keys.P Then
            Using oWelraviaEditxESC350010 As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC350010 With {.FormularioDocumentado = Me}
                oWelraviaEditxESC350010.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        ' Cerrar esta forma
        Me.Close()
    End Sub

    Private Sub eBookGeneralRibbonForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Poner la versión del programa.
        VersionBarStaticItem.Caption = String.Format("{0}.v{1}", LORVAVEX.EVRERA.[GLOBAL].SateliteProductName, LORVAVEX.EVRERA.[GLOBAL].SateliteProductVersion)
        ' With no signed-in user the caption keeps its designer text.
        If LORVAVEX.EVRERA.[GLOBAL].gUsuario IsNot Nothing Then
            UserNameBarStaticItem.Caption = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Nombre
        End If
        ' No mostrar mensaje
        ProgramMessageBarStaticItem.Caption = ""
        If Me.MdiParent IsNot Nothing Then
            ' Only a MinetraMainMenuRibbonMDIForm parent is told the child's name; other
            ' parents are left alone.
            Dim oMinetraMainMenuRibbonMDIForm As MinetraMainMenuRibbonMDIForm = TryCast(Me.MdiParent, MinetraMainMenuRibbonMDIForm)
            If oMinetraMainMenuRibbonMDIForm IsNot Nothing Then
                CType(Me.MdiParent, MinetraMainMenuRibbonMDIForm).SetChildFormName(Me.Name)
            End If
        End If
        ' ShowMiscelaneosGroup must be set before Load for the group to be skipped; changing
        ' it later has no effect.
        If Me.ShowMiscelaneosGroup Then Me.CreateStandarLargeButtons()
    End Sub

    Private Sub HelpBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles HelpBarButtonItem.ItemClick
        ' bEnableEvents blocks a second click while the first is being handled. The Finally
        ' block always restores it, even when starting the process fails.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Preguntar si tiene una URL personalizada para buscar documentación.
                If Not String.IsNullOrEmpty(UrlDocumentation) Then
                    ' Abrir la URL que nos pasaron.
                    Dim oProcess As Process = Process.Start(Me.UrlDocumentation)
                Else
                    ' Preguntar si permite abrir documentación generica.
                    If AllowGenericDocumentation Then
                        ' Busvamos la URL Generica.
                        Dim oProcess As Process = Process.Start(String.Format("http://www.help-docs.example/Extranet/FindDocumentation.aspx?MN={0}&FN={1}", My.Resources.AssemblyName, Me.Name))
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saving here, and not in FormClosed, runs while the grid still exists. Escape and the
    ''' exit button both close through this path.
    ''' </summary>
    Private Sub eBookGeneralRibbonForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validar si se cierra la forma y la forma tiene una referencia al Grid, guardar 
        Me.SaveGridLayout()
    End Sub

    Private Sub eBookGeneralRibbonForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim crConnectionInfo As CrystalDecisions.Shared.ConnectionInfo = Nothing
        Dim crReportDocument As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        crReportDocument.Dispose()
        System.GC.Collect()
    End Sub

    Sub SetProgramMessage(Optional ByVal Message As String = "")
        ' The status item may be absent, so the message is only written when it exists.
        If Me.ProgramMessageBarStaticItem IsNot Nothing Then
            Me.ProgramMessageBarStaticItem.Caption = Message
        End If
    End Sub
    Protected Sub CreateStandarLargeButtons()
        Try
            ' With at least one page the buttons go into a "Miscelaneos" group on the first
            ' page. With no pages they go into the page header instead.
            If Me.RibbonControl.Pages.Count > 0 Then
                Dim oPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
                If Me.RibbonControl.LargeImages IsNot Nothing Then
                    ' Large images are assigned only when LargeImages is exactly an
                    ' ImageCollection. A derived type does not match this equality check.
                    If GetType(DevExpress.Utils.ImageCollection).Equals(Me.RibbonControl.LargeImages.GetType()) Then
                        Dim oLargeImagesCollection As DevExpress.Utils.ImageCollection
                        oLargeImagesCollection = Me.RibbonControl.LargeImages
                        ' Boton de salir
                        Me.ExitBarButtonItem.LargeImageIndex = Me.GetImageIndex(oLargeImagesCollection, "out_32.png", My.Resources.out_32)
                        ' Boton de documentación
                        Me.HelpBarButtonItem.LargeImageIndex = Me.GetImageIndex(oLargeImagesCollection, "Help.png", My.Resources.Help)
                    End If
                End If
                oPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("Miscelaneos")
                oPageGroup.ItemLinks.Add(Me.HelpBarButtonItem)
                oPageGroup.ItemLinks.Add(Me.ExitBarButtonItem)
                Me.RibbonControl.Pages(0).Groups.Add(oPageGroup)
            Else
                Me.RibbonControl.PageHeaderItemLinks.Add(Me.HelpBarButtonItem)
                Me.RibbonControl.PageHeaderItemLinks.Add(Me.ExitBarButtonItem)
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CreateStandarLargeButtons: {0}", ex.Message))
        End Try
    End Sub

    Private Function GetImageIndex(ByVal LargeImageCollection As DevExpress.Utils.ImageCollection, ByVal ImageName As String, ByVal ImageIcon As Object) As Integer
        Dim LargeImageIndex As Int32 = -1
        Try
            ' Verificar si existe la imagen de borrar en la coleccion de imagenes.
            If LargeImageCollection.Images.Keys.Contains(ImageName) Then
                LargeImageIndex = LargeImageCollection.Images.Keys.IndexOf(ImageName)
            Else
                ' The index is read back by name, as in the branch above.
                LargeImageCollection.Images.Add(ImageIcon, ImageName)
                LargeImageIndex = LargeImageCollection.Images.Keys.IndexOf(ImageName)
            End If
            Return LargeImageIndex
        Catch ex As Exception
            MessageBox.Show(String.Format("GetImageIndex: {0}", ex.Message))
        End Try

    End Function
    Private Function SetTmpFolderMinetra() As String
        Dim tmpMinetraDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "Minetra")
        ' The subfolder is the executable's file name up to its first dot. For example,
        ' "C:\Apps\Ventas.Cliente.exe" gives "%TEMP%\Minetra\Ventas". Each program keeps its
        ' own layouts.
        tmpMinetraDir = System.IO.Path.Combine(tmpMinetraDir, System.Windows.Forms.Application.ExecutablePath.Split("\"c).Last.Split("."c)(0))
        ' The folder is created on every read of tmpMinetraPath, so callers never need to
        ' check that it exists.
        If Not System.IO.Directory.Exists(tmpMinetraDir) Then System.IO.Directory.CreateDirectory(tmpMinetraDir)
        Return tmpMinetraDir
    End Function

    Private Sub SetGeneralGridControl()
        ' Exceptions in the layout methods are caught and ignored so a layout problem never
        ' interrupts activation or closing.
        Try
            ' Si se modifico el grid y no se ha salvado la configuracion, se guarda al cerrar el formulario

            If Me.m_GridView IsNot Nothing Then
                ' si existe el grid control entonces 
                ' Que tenga un archivo de configuracion  similar unico, del grid de la forma, si no, crearlo 
                ' Aplica el formato, y lo guarda.
                Dim dirConfig As String
                dirConfig = IO.Path.Combine(Me.tmpMinetraPath, "GridConfiguration")
                Dim fileOriginal As String
                ' The file name is the FormNameBarStaticItem caption plus the number of files
                ' directly in tmpMinetraPath. Files inside GridConfiguration are not counted.
                ' For example, caption "xVEN100" with 3 files there gives
                ' "xVEN1003Original.xml". Save, restore and original only point at the same
                ' files while that count stays the same.
                fileOriginal = IO.Path.Combine(dirConfig, String.Format("{0}{1}Original.xml", Me.FormNameBarStaticItem.Caption, IO.Directory.GetFiles(Me.tmpMinetraPath).Count))
                If Not IO.Directory.Exists(dirConfig) Then IO.Directory.CreateDirectory(dirConfig)
                ' Si no existe el archivo original entonces guardar una copia original
                If Not IO.File.Exists(fileOriginal) Then
                    Me.m_GridView.SaveLayoutToXml(fileOriginal)
                End If
                ' Si existe el archivo de configuracion restore el formato
                Me.RestoreGridLayout()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SaveGridLayout()
        Try
            If Me.m_GridView IsNot Nothing Then
                ' si existe el grid control entonces 
                ' Que tenga un archivo de configuracion  similar unico, del grid de la forma, si no, crearlo 
                ' Aplica el formato, y lo guarda.
                Dim dirConfig As String
                dirConfig = IO.Path.Combine(Me.tmpMinetraPath, "GridConfiguration")
                Dim fileLayout As String
                fileLayout = IO.Path.Combine(dirConfig, String.Format("{0}{1}.xml", Me.FormNameBarStaticItem.Caption, IO.Directory.GetFiles(Me.tmpMinetraPath).Count))
                Me.m_GridView.SaveLayoutToXml(fileLayout)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub RestoreGridLayout()
        Try
            If Me.m_GridView IsNot Nothing Then
                ' si existe el grid control entonces 
                ' Que tenga un archivo de configuracion  similar unico, del grid de la forma, si no, crearlo 
                ' Aplica el formato, y lo guarda.
                Dim dirConfig As String
                dirConfig = IO.Path.Combine(Me.tmpMinetraPath, "GridConfiguration")
                Dim fileLayout As String
                ' This must build the same name as SaveGridLayout, or the layout saved on
                ' close is never found.
                fileLayout = IO.Path.Combine(dirConfig, String.Format("{0}{1}.xml", Me.FormNameBarStaticItem.Caption, IO.Directory.GetFiles(Me.tmpMinetraPath).Count))
                Me.m_GridView.RestoreLayoutFromXml(fileLayout)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Puts back the layout captured on first activation. The next close saves it as the
    ''' current layout, so the reset persists.
    ''' </summary>
    Public Sub RestoreGridLayoutOriginal()
        Try
            If Me.m_GridView IsNot Nothing Then
                ' si existe el grid control entonces 
                ' Que tenga un archivo de configuracion  similar unico, del grid de la forma, si no, crearlo 
                ' Aplica el formato, y lo guarda.
                Dim dirConfig As String
                dirConfig = IO.Path.Combine(Me.tmpMinetraPath, "GridConfiguration")
                Dim fileOriginal As String
                fileOriginal = IO.Path.Combine(dirConfig, String.Format("{0}{1}Original.xml", Me.FormNameBarStaticItem.Caption, IO.Directory.GetFiles(Me.tmpMinetraPath).Count))
                Me.m_GridView.RestoreLayoutFromXml(fileOriginal)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub RibbonControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl.Click

    End Sub
End Class
