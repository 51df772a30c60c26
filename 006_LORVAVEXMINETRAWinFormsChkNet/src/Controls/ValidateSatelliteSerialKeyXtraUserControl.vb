' Lets the user type a satellite serial key, check it through a license service proxy, then
' register it for a project. Load hides the product link when no URL is set, and creates and
' activates a proxy only if none was assigned. A 19-character entry sends the trimmed key to the
' proxy; an empty reply marks the control valid and raises SerialKeyValidated. RegisterSerialKey
' proceeds only after such a check.
Namespace Controls
Public Class ValidateSatelliteSerialKeyXtraUserControl

    Public Event SerialKeyValidated(sender As Object, e As EventArgs)
    Private Sub ValidateSatelliteSerialKeyXtraUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If String.IsNullOrEmpty(Me.ProductUrl) Then Me.ProductUrlLinkLabel.Visible = False
        If LicenseServiceProxy Is Nothing Then
            LicenseServiceProxy = New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
            LicenseServiceProxy.LicenseServiceActive()
        End If
    End Sub

    Private Sub LicenseTextEdit_TextChanged(sender As Object, e As EventArgs) Handles LicenseTextEdit.TextChanged
        Try
            ' Any other length clears the error and the valid flag, so an earlier check doesn't
            ' carry over. The length is counted on the untrimmed text.
            If LicenseTextEdit.Text.Length = 19 Then
                Me.FindForm.Cursor = Cursors.WaitCursor
                Me.SetProgramMessage("Validando el serial key...")

                ' An empty or Nothing reply means the key is accepted. Any other string is shown
                ' beside the text box, and IsValid is left unchanged.
                Dim ErrorMessage As String = Me.LicenseServiceProxy.SatelliteSerialIsValidForRegister(ProgramCode, LicenseTextEdit.Text.Trim())
                If String.IsNullOrEmpty(ErrorMessage) Then
                    Me.IsValid = True
                    Me.VerifiedPictureEdit.Visible = True
                    RaiseEvent SerialKeyValidated(Me, New EventArgs)
                Else
                    Me.SetErrorMessage(ErrorMessage)
                End If
            Else
                SetErrorMessage("")
                Me.IsValid = False
                Me.VerifiedPictureEdit.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' FindForm returns Nothing when the control isn't on a form, hence the check here.
            Dim ParentForm As Form = Me.FindForm
            If ParentForm IsNot Nothing Then ParentForm.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ProductUrlLinkLabel_Click(sender As Object, e As EventArgs) Handles ProductUrlLinkLabel.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            SetProgramMessage("Abriendo la página del producto...")
            Process.Start(ProductUrl)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SetProgramMessage(Message As String)
        ' Status text is shown only when the hosting form is an eBookGeneralRibbonForm; otherwise
        ' it is dropped.
        Dim eb_V5 As eBookGeneralRibbonForm = TryCast(Me.FindForm, eBookGeneralRibbonForm)
        If eb_V5 IsNot Nothing Then eb_V5.SetProgramMessage(Message)
    End Sub

    Private Sub SetErrorMessage(ErrorMessage As String)
        SerialKeyDxErrorProvider.SetError(LicenseTextEdit, ErrorMessage)
    End Sub

    ''' <summary>
    ''' Returns True only when the service accepts the key and the local record is written. An
    ''' invalid key, a non-positive ProjectId, a False reply or any exception ends in the default
    ''' False.
    ''' </summary>
    Public Function RegisterSerialKey(ProjectId As Integer) As Boolean
        Try
            If Me.IsValid Then
                If ProjectId <= 0 Then Throw New Exception("No tengo le numero de proyecto al cual desea registrar esta licencia.")
                Me.SetProgramMessage("Registrando la licencia...")
                ' The local record is written only after the service accepts the key.
                If Me.LicenseServiceProxy.RegisterSatelliteSerialKey(ProjectId, ProgramCode, LicenseTextEdit.Text) Then
                    Dim SatelliteBal As New CoreFoundation.Chk_Net.BusinessLayer.CLS_SatelliteBAL
                    SatelliteBal.RegisterSatelliteSerialKey(ProgramCode, LicenseTextEdit.Text.Trim())
                    Return True
                End If
            Else
                MessageBox.Show("Primero debe especificar una licencia valida.")
                LicenseTextEdit.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Public Property ProgramCode As String
    Public Property IsValid As Boolean
    ''' <summary>
    ''' The host can assign this before the control loads; Load creates a proxy only when this is
    ''' Nothing.
    ''' </summary>
    Public Property LicenseServiceProxy As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    Public Property ProductUrl As String

    Public Property SerialKey As String
        Get
            Return Me.LicenseTextEdit.Text
        End Get
        Set(value As String)
            ' The setter does nothing while the text box is Nothing; the getter has no such guard.
            If LicenseTextEdit IsNot Nothing Then Me.LicenseTextEdit.Text = value
        End Set
    End Property

    Public Property ExpirationDate As Date
End Class
End Namespace
