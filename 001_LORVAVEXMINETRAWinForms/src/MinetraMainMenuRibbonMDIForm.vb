Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.WinForms.Welravia

''' <summary>
''' Base of the main windows (LORVAVEX xESM100010, eBOOK xEBM100012, ABCP xPWM100012): an MDI
''' container with the ribbon, the application menu, the image collections, the status items, the
''' alert control and the Minetra tool bar. The windows guard their handlers with bEnableEvents and
''' report progress with SetProgramMessage.
''' </summary>
Public Class MinetraMainMenuRibbonMDIForm

    Protected bStart As Boolean = True
    Protected bEnableEvents As Boolean = True

    ''' <summary>
    ''' Opens the general screens (F-keys) on behalf of this window.
    ''' </summary>
    Protected WelraviaTrigger As New CLS_FormFunctionTrigger(Me)

    ''' <summary>
    ''' Raised when the alert item of the status bar is clicked; the window shows its alert panel.
    ''' </summary>
    Public Event ActivateControl()

    ''' <summary>
    ''' The alert panel of the window, if it has one.
    ''' </summary>
    Public Property AlertControl As eBook.Controls.CTRL_Alertas

    ''' <summary>
    ''' An error that no code catches (Mono hands an inner window's failed Load here, not to the code
    ''' that shows it) is shown and the window goes on, as on Windows; with no handler Mono prints it
    ''' and calls Application.Exit, which disposes this window.
    ''' </summary>
    Shared Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) MessageBox.Show(e.Exception.Message)
    End Sub

    Private Sub MinetraMainMenuRibbonMDIForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no user signed in by the start (arguments, Active Directory), the user signs in on xLogin.
        If [GLOBAL].gUsuario Is Nothing OrElse String.IsNullOrEmpty([GLOBAL].gUsuario.Login) Then
            [GLOBAL].gUsuario = New PROCNASA.Classes.CLS_USUARIO
            If Not New ABCP.Classes.CLS_User().Login([GLOBAL].gUsuario, Me) Then Environment.Exit(0)
        End If
        RecognizeUser()
        ActualTimeBarStaticItem.Caption = Now.ToShortTimeString
        ActualTimeTimer.Start()
    End Sub

    ''' <summary>
    ''' Shows the signed-in user, the project and the version in the status bar.
    ''' </summary>
    Public Sub RecognizeUser()
        blblVersion.Caption = String.Format("{0}.v{1}", [GLOBAL].SateliteProductName, [GLOBAL].SateliteProductVersion)
        ' With no signed-in user or configuration the captions keep their designer text.
        If [GLOBAL].gUsuario IsNot Nothing Then blblUsuario.Caption = [GLOBAL].gUsuario.Nombre
        If [GLOBAL].CONFIG IsNot Nothing Then blblProyecto.Caption = [GLOBAL].CONFIG.ProjectName
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Called after CONFIG changes to another project: the status bar and the centre image follow it.
    ''' </summary>
    Public Sub ReloadConfiguration()
        RecognizeUser()
        GetCenterPanelImage()
    End Sub

    ''' <summary>Shows a message in the status bar; called without one it clears it.</summary>
    Public Sub SetProgramMessage(Optional ByVal Message As String = "")
        ProgramMessageBarStaticItem.Caption = Message
    End Sub

    ''' <summary>
    ''' An MDI child reports its name; the status bar shows it.
    ''' </summary>
    Public Sub SetChildFormName(ByVal Name As String)
        blblForma.Caption = Name
    End Sub

    ''' <summary>
    ''' Shows the image of the client configuration behind the MDI children. Without an image the
    ''' background stays as it is.
    ''' </summary>
    Protected Overridable Sub GetCenterPanelImage()
        Try
            Dim clientConfiguration As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
            Dim configurationInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = clientConfiguration.GetConfig()
            If configurationInfo IsNot Nothing AndAlso configurationInfo.Image IsNot Nothing AndAlso configurationInfo.Image.Length > 0 Then
                Me.BackgroundImage = System.Drawing.Image.FromStream(New System.IO.MemoryStream(configurationInfo.Image))
                Me.BackgroundImageLayout = ImageLayout.Stretch
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetCenterPanelImage: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The alert panel was closed: its status item comes back so the panel can be opened again.
    ''' </summary>
    Protected Sub ActivateButtons()
        AlertBarStaticItem.Visibility = BarItemVisibility.Always
    End Sub

    Private Sub AlertBarStaticItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AlertBarStaticItem.ItemClick
        RaiseEvent ActivateControl()
    End Sub

    Private Sub ActualTimeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActualTimeTimer.Tick
        ActualTimeBarStaticItem.Caption = Now.ToShortTimeString
    End Sub

    ''' <summary>
    ''' The products screen may change the client configuration, so its image is read again.
    ''' </summary>
    Private Sub XtraMinetraToolBar1_ProductsFormClosed() Handles XtraMinetraToolBar1.ProductsFormClosed
        GetCenterPanelImage()
    End Sub

End Class
