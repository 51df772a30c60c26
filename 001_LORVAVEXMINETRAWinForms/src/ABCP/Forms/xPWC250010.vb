' Composes an internal message to one or more users picked from a lookup and optionally also sends
' it by SMTP email. On load, the form caches all users in dtUSUARIOS and fills the sender name.
' The user lookup writes the chosen users' IDs into InicialesTextEdit.Tag and their addresses into
' EmailTextEdit. On save, one CLS_MessageInfo is stored per ID in that Tag. If the email box is
' ticked, a single email then goes to every address, and an email failure does not undo the saved
' messages.
Imports DevExpress.XtraBars

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP
Imports LORVAVEX.EVRERA

Namespace ABCP.Forms
Public Class xPWC250010

    ''' <summary>
    ''' Holds the most recently built message; the email body reads its HTMLField after the save
    ''' loop.
    ''' </summary>
    Public Property MessageInfo As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo
        Get
            Return m_MessageInfo
        End Get
        Set(ByVal value As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo)
            m_MessageInfo = value
        End Set
    End Property

    Private Usuario As PROCNASA.Classes.CLS_USUARIO
    ''' <summary>
    ''' Users table loaded once on form load and filtered by initials in ayudaUsuariosIniciales.
    ''' </summary>
    Private dtUSUARIOS As DataTable = Nothing
    Private m_MessageInfo As LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo

    ''' <summary>
    ''' Runs only when both flags are set; bEnableEvents is cleared during the work and restored in
    ''' Finally so handlers that check it stay idle meanwhile.
    ''' </summary>
    Private Sub xPWC250010_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bStart Then
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    SetProgramMessage("Espre un momento...")
                    FormNameBarStaticItem.Caption = Me.Name
                    ' Caches the whole user list here so later lookups filter this table in memory
                    ' rather than querying again.
                    dtUSUARIOS = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetAllUsuario_()
                    If m_MessageInfo Is Nothing Then
                        MessageInfo = New LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo
                    End If
                    Call LoadInfo()
                    ' Read confirmation and email delivery both start ticked; the user can clear
                    ' them before saving.
                    ConfirmarCheckEdit.Checked = True
                    ByEmailCheckEdit.Checked = True
                    SetProgramMessage("")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves one message per recipient ID and then, if requested, emails everyone; on success the
    ''' form closes.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            Dim i As Integer = 0
            Dim oMessageBL As New LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_Message
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Guardando la configuracion realizada")
                ' The Tag is filled by ayudaUsuariosIniciales as IDs each followed by ";", e.g.
                ' "12;34;", which splits into "12", "34" and a trailing empty entry.
                Dim ids() As String = InicialesTextEdit.Tag.ToString.Trim.Split(CChar(";"))
                For i = 0 To ids.Length - 1
                    ' Skips the empty entry left by the trailing separator so CInt is only applied
                    ' to real IDs.
                    If Not String.IsNullOrEmpty(ids(i).ToString().Trim()) Then
                        ' A fresh object per recipient, so each Save receives its own message with
                        ' its own DestinationId.
                        MessageInfo = New LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo
                        With MessageInfo
                            .SenderName = RemitenteTextEdit.Text
                            .SenderId = PROCNASA.GLOBAL.gUsuario.ID
                            .DestinationId = CInt(ids(i))
                            .DestinoMails = EmailTextEdit.Text
                            ' Each message is stamped with the local time at which it was built,
                            ' so times may differ slightly across recipients.
                            .InitialDate = Now
                            .Asunto = AsuntoTextEdit.Text
                            .HTMLField = BodyHtmlEditor.BodyInnerHTML
                            .Message = BodyHtmlEditor.BodyInnerText
                            .MessageType = LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo.eMessageType.Mensaje

                            .NeedReadConfirmation = ConfirmarCheckEdit.Checked

                            .Status = LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects.CLS_MessageInfo.eStatus.Nuevo
                        End With
                        Dim iresult As Integer = oMessageBL.Save(MessageInfo)
                    End If
                Next
                'Si trae palomita de enviar por correo Lo ejecuto
                If ByEmailCheckEdit.Checked Then
                    Try
                        Dim locoMessage As String = LoadLocoMinetra()
                        Dim OBJMail As New PROCNASA.BusinessLayer.CLS_Email
                        Dim OBJStuderConfigCL As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
                        Dim WelraviaConfigInfo As LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo = OBJStuderConfigCL.GetConfig()
                        ' The Then branch is empty: the check only routes to the configuration
                        ' wizard when no config exists or the SMTP login or password is blank.
                        If Not WelraviaConfigInfo Is Nothing AndAlso Not String.IsNullOrEmpty(WelraviaConfigInfo.SmtpPass) AndAlso Not String.IsNullOrEmpty(WelraviaConfigInfo.SmtpLogin) Then

                        Else

                            MessageBox.Show("No tiene configurado la información de envio de correo.")
                            ' Opens the configuration form directly on its SMTP page, then
                            ' re-reads the settings afterwards to pick up whatever was saved
                            ' there.
                            Using frm = New Welravia.Forms.xESC320010
                                With frm
                                    .WizardControl1.SelectedPage = .SmtpWizardPage
                                    .ShowDialog()
                                End With
                            End Using

                            WelraviaConfigInfo = OBJStuderConfigCL.GetConfig()

                        End If
                        ' Recipients come from the address list built by the lookup, split on ";".
                        Dim destinos As String = EmailTextEdit.Text
                        Dim xdes() As String = destinos.Split(CChar(";"))
                        ' The body is the editor HTML from the last saved message with the image
                        ' paragraph from LoadLocoMinetra appended.
                        OBJMail.SendEmailMessage(WelraviaConfigInfo.SmtpServer,
                                                 WelraviaConfigInfo.SmtpPort,
                                                 WelraviaConfigInfo.SmtpLogin,
                                                 WelraviaConfigInfo.SmtpPass,
                                                 WelraviaConfigInfo.SmtpLogin,
                                                PROCNASA.GLOBAL.gUsuario.Nombre,
                                                xdes, AsuntoTextEdit.Text,
                                                m_MessageInfo.HTMLField + locoMessage,
                                                False, True, Nothing, WelraviaConfigInfo.SmtpSSL)

                    Catch ex As Exception
                        MessageBox.Show("El correo no se pudo enviar el mensaje de error fué el siguiente: " + vbCr + vbLf + ex.Message, "Problemas con el envio de correo", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                End If

                MessageBox.Show("Proceso terminado con éxito.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Atencion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.Cursor = Cursors.Default
                SetProgramMessage("")
            End Try
        End If
    End Sub

#Region "Inicial"
    ''' <summary>
    ''' Double-click and F4 both open the same recipient lookup.
    ''' </summary>
    Private Sub InicialesTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles InicialesTextEdit.DoubleClick
        ayudaUsuariosIniciales()
    End Sub

    Private Sub InicialesTextEdit_GotFocus(sender As Object, e As EventArgs) Handles InicialesTextEdit.GotFocus
        SetProgramMessage("<F4> Ayuda de Usuarios")
    End Sub

    Private Sub InicialesTextEdit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles InicialesTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            ayudaUsuariosIniciales()
        End If
    End Sub
    Private Sub InicialesTextEdit_Leave(sender As System.Object, e As System.EventArgs) Handles InicialesTextEdit.Leave
        Try
            If bEnableEvents Then
            End If
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("txtIniciales_LostFocus: " & ex.Message)
        End Try
    End Sub

#End Region

#Region "ByEmailCheckEdit"

    Private Sub ByEmailCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles ByEmailCheckEdit.CheckedChanged
    End Sub

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Any error is rethrown and reaches the Try in the Load handler, which shows it.
    ''' </summary>
    Private Sub LoadInfo()
        Try
            RemitenteTextEdit.Text = PROCNASA.GLOBAL.gUsuario.Nombre
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the current recipient selection with the users chosen in a multi-select lookup over
    ''' dtUSUARIOS, showing the initials, name and email columns.
    ''' </summary>
    Private Sub ayudaUsuariosIniciales()
        Dim i As Integer = 0
        Try
            Dim xstr As String = Funciones.ayudaMultiplex_(dtUSUARIOS, "", "Ayuda de destinatarios", "INICPW", "Iniciales", "NOMBREPW", "Nombre", "EMAIL", "Email", "", "")

            ' An empty result, for example a cancelled lookup, leaves the previous selection
            ' untouched.
            If Not String.IsNullOrEmpty(xstr) Then
                ' Clears all four fields so the new choice replaces the old one instead of being
                ' appended to it.
                InicialesTextEdit.Tag = ""
                InicialesTextEdit.Text = ""
                NombreTextEdit.Text = ""
                EmailTextEdit.Text = ""
                Dim xids() As String = xstr.Split(CChar(";"))
                For i = 0 To xids.Length - 1
                    Dim uINICPW As String = xids(i).ToString.Trim

                    ' Single quotes are doubled so that initials containing a quote still form a
                    ' valid DataTable.Select filter.
                    Dim drU() As DataRow = dtUSUARIOS.Select("INICPW='" & uINICPW.Replace("'", "''") & "'")
                    If Not drU Is Nothing AndAlso drU.Length > 0 Then
                        ' Only the first matching row is used, and initials with no match are
                        ' skipped. For the selection "AB;CD" matching IDs 12 and 34, the Tag
                        ' becomes "12;34;" and Text becomes "AB;CD;". Names are joined with "; ".
                        InicialesTextEdit.Tag &= drU(0)("ID").ToString.Trim & ";"

                        InicialesTextEdit.Text &= drU(0)("INICPW").ToString.Trim & ";"
                        NombreTextEdit.Text &= drU(0)("NOMBREPW").ToString.Trim & "; "
                        EmailTextEdit.Text &= drU(0)("EMAIL").ToString.Trim & ";"

                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("ayudaUsuarios_: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a fixed HTML paragraph containing an image; it is appended to the email body only
    ''' and is not stored with the saved messages.
    ''' </summary>
    Private Function LoadLocoMinetra() As String
        Try
            Return "<P><IMG style=""HEIGHT: 164px; WIDTH: 482px"" border=0 hspace=0 alt="""" align=baseline src=""http://www.logo-host.example/web/Images/logo.png"" width=482 height=207></P>"
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

End Class
End Namespace
