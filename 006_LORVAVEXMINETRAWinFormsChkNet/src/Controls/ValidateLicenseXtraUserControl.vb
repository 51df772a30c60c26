' Checks a typed license key against a license service and reports the result in a WinForms
' control. On load, LoadControl creates the service proxy if the host did not supply one, passes
' any web proxy on to it, and shows the active server or a service-unavailable notice. Each text
' change looks up and validates the key once it is 19 characters long. Success sets IsValid, shows
' the verified picture and raises LicenseValidated. Lookup failures go through SetErrorMessage,
' which clears IsValid and hides the picture.
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Minetra_Core.Exceptions

Namespace Controls
Public Class ValidateLicenseXtraUserControl
    Private LicenseBAL As CLS_License
    Public Event LicenseValidated(Sender As Object, e As EventArgs)
    Private m_LicenseInfo As CLS_LicenseInfo
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Reported by ErrorMessage until a validation attempt replaces it.
    ''' </summary>
    Private m_ErrorMessage As String = "La licencia aun no ha sido validada."
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
    Public Property LicenseInfo As CLS_LicenseInfo
        Set(value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
        Get
            Return m_LicenseInfo
        End Get
    End Property

    Public Property IsValid As Boolean
        Set(value As Boolean)
            m_IsValid = value
        End Set
        Get
            Return m_IsValid
        End Get
    End Property

    Public Property ErrorMessage As String
        Set(value As String)
            m_ErrorMessage = value
        End Set
        Get
            Return m_ErrorMessage
        End Get
    End Property

    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Set(value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
        Get
            Return m_LicenseServiceProxy
        End Get
    End Property
    Private Sub ValidateLicenseXtraUserControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The cursor is set on the hosting form, and Finally restores it even when LoadControl
            ' throws.
            Me.FindForm.Cursor = Cursors.WaitCursor
            LoadControl()
        Catch ex As Exception
            MessageBox.Show(String.Format("ValidateLicenseXtraUserControl_Load: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.FindForm.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub LicenseTextEdit_TextChanged(sender As Object, e As EventArgs) Handles LicenseTextEdit.TextChanged
        Try
            ' Only exactly 19 characters triggers a lookup; any other length marks the license
            ' invalid. The length includes spaces, although Trim is applied before GetLicense.
            If LicenseTextEdit.Text.Length = 19 Then
                Me.FindForm.Cursor = Cursors.WaitCursor
                SetProgramMessage("Validando la licencia seleccionada...")
                Me.LicenseInfo = Me.LicenseServiceProxy.GetLicense(LicenseTextEdit.Text.Trim)
                If LicenseInfo IsNot Nothing Then
                    Try
                        ' A False result changes nothing here, so IsValid, the picture and the
                        ' progress message keep their current state.
                        If Me.LicenseServiceProxy.ValidateLicense(Me.LicenseInfo) Then
                            Me.IsValid = True

                            SetProgramMessage("Licencia Válida.")
                            VerifiedPictureEdit.Visible = True
                            'Disparamos evento de licencia validada para quienes la consuman
                            RaiseEvent LicenseValidated(Me, New EventArgs)
                        End If
                    Catch ex As Exception
                        SetErrorMessage(ex.Message)
                    End Try
                Else
                    SetErrorMessage("La licencia especificada no existe.")
                End If
            Else
                SetErrorMessage("Aun no ha completado la licencia.")
                ' This blanks the text SetErrorMessage just wrote, so the message survives only in
                ' ErrorMessage.
                Me.MessageLabelControl.Text = ""
                Me.IsValid = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.FindForm.Cursor = Cursors.Default
        End Try
    End Sub
    Public Function LoadControl() As Boolean

        ' A proxy assigned by the host before load is kept; a new one is created only when none
        ' was set.
        If Me.LicenseServiceProxy Is Nothing Then Me.LicenseServiceProxy = New CLS_LicenseServiceProxy()
        ' Proxy must be assigned before LoadControl runs to reach the service proxy.
        If Me.Proxy IsNot Nothing Then Me.LicenseServiceProxy.Proxy = Me.Proxy

        SetProgramMessage("Obtieniendo informacion de servidor de licenciamiento.")
        Try
            ' Any exception while reading LicenseServiceActive is treated as the service being
            ' unavailable.
            ServiceInfoLabelControl.Text = $"Servidor: {LicenseServiceProxy.LicenseServiceActive.ToString}"
        Catch ex As Exception
            ServiceInfoLabelControl.Text = "Servicio NO Disponible"
            MessageBox.Show("El servicio de verificación de licenciamiento no está disponible. Verifique que tenga acceso a internet. Si continua recibiendo este mensaje contacte con su proveedor de producto Minetra.",
                          "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            SetProgramMessage("")

        End Try

        ' Returns True even when the service check failed.
        Return True
    End Function
    Private Sub SetProgramMessage(ByVal Message As String)
        MessageLabelControl.ForeColor = Color.Black
        MessageLabelControl.Text = Message
    End Sub
    ''' <summary>
    ''' Shared failure path: keeps the message, shows it in red, clears IsValid and hides the
    ''' verified picture.
    ''' </summary>
    Private Sub SetErrorMessage(ByVal Message As String)
        MessageLabelControl.ForeColor = Color.Red
        Me.ErrorMessage = Message
        MessageLabelControl.Text = Message
        Me.IsValid = False
        VerifiedPictureEdit.Visible = False
    End Sub

    ''' <summary>
    ''' Optional web proxy that LoadControl copies to LicenseServiceProxy; changing it later has no
    ''' effect until LoadControl runs again.
    ''' </summary>
    Public Property Proxy As Net.WebProxy
End Class
End Namespace
