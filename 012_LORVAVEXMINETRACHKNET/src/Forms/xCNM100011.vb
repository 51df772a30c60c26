' Main ribbon window of the licence tool. On first load it reads the project settings into the
' shared configuration and creates the licence service proxy. After that, one click handler opens
' the chosen screen as a modal dialog and copies results back into four properties: the validated
' licence, the selected project, the admin flag and the proxy. Later screens receive whatever
' those properties hold at that moment, so a screen opened before a licence or project is chosen
' gets Nothing for it. The flags bStart and bEnableEvents make load run only once, and make ribbon
' clicks be ignored while a handler is still running; each handler turns bEnableEvents back on in
' its Finally block.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Chk_Net
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Forms

Namespace Forms
''' <summary>
''' Main window of CHK_NET. Each ribbon button opens one screen: licence validation and project
''' selection, security code, initial wizard, projects, products, installation and licence
''' administration. The licence validated, the project selected and the security code accepted
''' here are handed to the screens opened afterwards.
''' </summary>
Public Class xCNM100011

    ''' <summary>
    ''' Nothing until a licence passes validation in xCNC140010.
    ''' </summary>
    Public Property LicenseInfo As CLS_LicenseInfo
    Public Property ProjectInfo As CLS_ProjectInfo
    ''' <summary>
    ''' True once xCNC160010 accepted the licence's security code; opens the project administration
    ''' with its administrator buttons.
    ''' </summary>
    Public Property AdminMode As Boolean
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy

    Private Sub xCNM100011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared before any other work, so later Load events return at once, even if
        ' this first run fails.
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Name
        UserNameBarStaticItem.Caption = My.Application.UserLogin
        Try
            SetProgramMessage("Leyendo la configuración del proyecto...")
            ' Settings are read only while the system connection string is still blank, so a
            ' configuration read earlier in the process is kept as it is. The CONN_STRING_* copies
            ' and CLAVE_SISTEMA are filled in only on this path.
            If PROCNASA.[GLOBAL].CONFIG.SystemConnectionString.Trim = "" Then
                With PROCNASA.[GLOBAL].CONFIG
                    .Read()
                    .CONN_STRING_SIST = .WelraviaConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CLAVE_SISTEMA = "CHK_NET"
                End With
            End If
            ' gCONFIG is set on both paths, whether or not the file was just read.
            gCONFIG = PROCNASA.[GLOBAL].CONFIG
            ' The proxy is created after the settings. If reading throws, it stays Nothing, and
            ' every screen that receives LicenseServiceProxy gets Nothing.
            LicenseServiceProxy = New CLS_LicenseServiceProxy
        Catch ex As Exception
            ' A failure is only reported, prefixed with the method name; the form stays open with
            ' whatever state was reached.
            MessageBox.Show(String.Format("{0}: {1}", NameOf(xCNM100011_Load), ex.Message))
        Finally
            SetProgramMessage("")
            ' Restored in Finally so the ribbon keeps working after an exception.
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ScreenBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ValidateLicenseBarButtonItem.ItemClick, LicenseProjectsBarButtonItem.ItemClick,
            LicenseKeyProjectBarButtonItem.ItemClick, SecurityCodeBarButtonItem.ItemClick, SecurityProfileBarButtonItem.ItemClick, SecurityAdmBarButtonItem.ItemClick,
            InitialWizardBarButtonItem.ItemClick, ProjectsBarButtonItem.ItemClick, LibrariesBarButtonItem.ItemClick, ProductsBarButtonItem.ItemClick,
            PredefinedProgramsBarButtonItem.ItemClick, InstallMinetraBarButtonItem.ItemClick, LicenseAdmBarButtonItem.ItemClick, LicenseReportsBarButtonItem.ItemClick,
            SetAsLibraryBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage(String.Format("Abriendo {0}...", e.Item.Caption))
            ' Dispatch compares the clicked item's Name with the names of the button fields; an
            ' item whose name matches no case does nothing.
            Select Case e.Item.Name
                Case ValidateLicenseBarButtonItem.Name
                    Using Forma As New xCNC140010 With {.UserLogin = My.Application.UserLogin, .LicenseServiceProxy = LicenseServiceProxy}
                        If Forma.ShowDialog(Me) = DialogResult.OK Then
                            ' LicenseInfo changes only when the dialog returns OK; on cancel the
                            ' previous licence stays in place.
                            LicenseInfo = Forma.LicenseInfo
                            ' The licence administration screens read the licence owner and kind.
                            gClient = LicenseServiceProxy.GetLicenseOwner(LicenseInfo.Id)
                            ' The master flag is stored as 1 or 0, not as a Boolean.
                            isMasterLicense = If(LicenseInfo.IsMaster, 1, 0)
                        End If
                    End Using
                Case LicenseProjectsBarButtonItem.Name
                    Using Forma As New xCNC120011
                        ' This button and the next one both write ProjectInfo, so the project
                        ' confirmed last is the one used by the product and program screens.
                        If Forma.ShowDialog(Me) = DialogResult.OK Then ProjectInfo = Forma.ProjectInfo
                    End Using
                Case LicenseKeyProjectBarButtonItem.Name
                    Using Forma As New CC120010
                        ' CC120010 returns only a selection, and the proxy turns it into the
                        ' project record.
                        If Forma.ShowDialog(Me) = DialogResult.OK Then ProjectInfo = LicenseServiceProxy.GetProject(Forma.SelectedProject)
                    End Using
                Case SecurityCodeBarButtonItem.Name
                    Using Forma As New xCNC160010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                        ' AdminMode takes AdminHasBeenValidated however the dialog closes, so each
                        ' visit to this screen sets the flag afresh; nothing keeps an earlier
                        ' value.
                        AdminMode = Forma.AdminHasBeenValidated
                    End Using
                Case SecurityProfileBarButtonItem.Name
                    Using Forma As New xCNC200010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                    End Using
                Case SecurityAdmBarButtonItem.Name
                    Using Forma As New FrmSecurityAdm
                        Forma.ShowDialog(Me)
                    End Using
                Case InitialWizardBarButtonItem.Name
                    Using Forma As New xCNC150010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                    End Using
                Case ProjectsBarButtonItem.Name
                    ' LicenseInfo may still be Nothing here if no licence was validated in this
                    ' session.
                    Using Forma As New xCNC180010 With {.LicenseInfo = LicenseInfo, .AdminMode = AdminMode, .UserLogin = My.Application.UserLogin, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                    End Using
                Case LibrariesBarButtonItem.Name
                    Using Forma As New CC130010 With {.LicenseInfo = LicenseInfo}
                        Forma.ShowDialog(Me)
                    End Using
                Case ProductsBarButtonItem.Name
                    Using Forma As New xCNC100014 With {.Project = ProjectInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                    End Using
                Case PredefinedProgramsBarButtonItem.Name
                    Using Forma As New xCNC100013 With {.Project = ProjectInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                    End Using
                Case InstallMinetraBarButtonItem.Name
                    Dim OpenAdminProjects As Boolean
                    Using Forma As New xCNC300010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = LicenseServiceProxy}
                        Forma.ShowDialog(Me)
                        ' The answer is read before the Using block disposes the installation
                        ' dialog, so the project administration opens only after that dialog has
                        ' closed.
                        OpenAdminProjects = Forma.OpenAdminProjects
                    End Using
                    ' The installation asks whether the project administration opens afterwards.
                    If OpenAdminProjects Then
                        Using Forma As New xCNC180010 With {.LicenseInfo = LicenseInfo, .AdminMode = AdminMode, .UserLogin = My.Application.UserLogin, .LicenseServiceProxy = LicenseServiceProxy}
                            Forma.ShowDialog(Me)
                        End Using
                    End If
                Case LicenseAdmBarButtonItem.Name
                    Using Forma As New frmMenu02
                        Forma.ShowDialog(Me)
                    End Using
                Case LicenseReportsBarButtonItem.Name
                    Using Forma As New frmRep01
                        Forma.ShowDialog(Me)
                    End Using
                ' Every value is passed as a string with a fallback for when nothing is selected.
                ' With no project, the price is "0.00" and the ids are empty. A LibraryPrice of
                ' 12.5 is passed as "12.50", or "12,50" under a culture that uses a decimal comma,
                ' because ToString follows the current culture.
                Case SetAsLibraryBarButtonItem.Name
                    ' The project selected and the licence validated here; no category is known for it yet.
                    Using Forma As New FrmSetAsLibrary With {.projectName = If(ProjectInfo?.ConfigurationName, ""), .currentCategory = "",
                                                             .defaultDescription = If(ProjectInfo?.Comment, ""), .defaultPrice = If(ProjectInfo Is Nothing, "0.00", ProjectInfo.LibraryPrice.ToString("0.00")),
                                                             .projectId = If(ProjectInfo Is Nothing, "", CStr(ProjectInfo.Id)), .licenseId = If(LicenseInfo Is Nothing, "", CStr(LicenseInfo.Id))}
                        Forma.ShowDialog(Me)
                    End Using
            End Select
        Catch ex As Exception
            ' The error is prefixed with the clicked item's Name, and the Finally block still
            ' re-enables events.
            MessageBox.Show(String.Format("{0}: {1}", e.Item.Name, ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
End Namespace
