' Gets a license through an embedded validation control and hands the accepted license back to the
' caller. The caller can set the service proxy and user login before showing the dialog. On
' Accept, the form copies the control's license into LicenseInfo and closes with DialogResult.OK,
' so LicenseInfo should be read only after that result. Most handlers clear bEnableEvents on entry
' and restore it in Finally, so a click that arrives while one is running is ignored.
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.BaseClasses

Namespace Forms
Public Class xCNC140010
    ''' <summary>
    ''' Stays Nothing until Accept succeeds, so a dialog that is cancelled or closed leaves whatever
    ''' the caller last assigned.
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property


    ''' <summary>
    ''' Backed directly by the label's text, with no separate field, so the value lives only as long
    ''' as the label does.
    ''' </summary>
    Public Property UserLogin() As String
        Get
            Return Me.UserLabelControl.Text
        End Get
        Set(ByVal value As String)
            Me.UserLabelControl.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the embedded control, so setting it before showing the form
    ''' configures how the control reaches the license service.
    ''' </summary>
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return ValidateLicenseXtraUserControl1.LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            ValidateLicenseXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property

    Private Sub xCNC140010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Clearing bStart makes the setup below run only on the first Load, even if Load fires
        ' again.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.UserNameBarStaticItem.Caption = ""
                ' Shows the form inside the load handler, so it is already visible before Finally
                ' resets the status message and the cursor.
                Me.Show()
                Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("xCNC140010_Load: {0}", ex.Message))
                Finally
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub AcceptSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The control decides validity; when it reports invalid, its ErrorMessage goes
                ' into the warning and the dialog stays open for another try.
                If ValidateLicenseXtraUserControl1.IsValid Then
                    ' Copied before DialogResult is set, so the license is already in place when
                    ' ShowDialog returns OK to the caller.
                    Me.LicenseInfo = ValidateLicenseXtraUserControl1.LicenseInfo
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    MessageBox.Show(String.Format("No es posible continuar. {0}", ValidateLicenseXtraUserControl1.ErrorMessage), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AcceptSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    Private Sub NewLicenseLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewLicenseLinkLabel.LinkClicked
        Dim proc As System.Diagnostics.Process
        ' Opens the license purchase page with the system's default handler; unlike the other
        ' handlers, this one has no bEnableEvents guard.
        proc = Process.Start("http://www.licencias.example/CompraLicencias/Default.aspx?CatId=1")

    End Sub

    Private Sub HelpSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                Me.SetProgramMessage("Ejecutando la ayuda de este formulario...")
                ' When no documentation address is set, the click only shows the status message
                ' and then clears it.
                If Not String.IsNullOrEmpty(Me.UrlDocumentation) Then
                    Dim procAyudas As Process = Process.Start(Me.UrlDocumentation)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ProxyConfigSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProxyConfigSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                Me.SetProgramMessage("Abriendo la configuracón del proxy...")
                Dim ProxyConfigForm As New Common.Forms.xProxyConfig
                ' Builds the proxy from the configuration dialog's fields only on OK; cancelling
                ' leaves the control's existing proxy unchanged.
                If ProxyConfigForm.ShowDialog = DialogResult.OK Then
                    Dim Credentials As New System.Net.NetworkCredential(ProxyConfigForm.ProxyConfigurationXtraUserControl1.ProxyUserName, ProxyConfigForm.ProxyConfigurationXtraUserControl1.ProxyPass, ProxyConfigForm.ProxyConfigurationXtraUserControl1.ProxyDomain)
                    ValidateLicenseXtraUserControl1.Proxy = New System.Net.WebProxy(ProxyConfigForm.ProxyConfigurationXtraUserControl1.ProxyServer, ProxyConfigForm.ProxyConfigurationXtraUserControl1.ProxyPort)
                    ' Credentials are attached after the WebProxy is created because the
                    ' constructor used here takes only the server and the port.
                    ValidateLicenseXtraUserControl1.Proxy.Credentials = Credentials

                End If
                ' Runs whether or not the proxy dialog was confirmed, so the control always
                ' reloads after the configuration dialog closes.
                Me.ValidateLicenseXtraUserControl1.LoadControl()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If

    End Sub

End Class
End Namespace
