' Lets the user set a security code and recovery email for a license, then saves them through a
' license service proxy. LicenseInfo must be assigned before the control loads, because the Load
' handler binds the two editors to its SecurityCode and Email. SaveSecurityInfo first commits the
' pending edits with EndCurrentEdit, then checks the fields with DataIsValid, and only then calls
' the proxy.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Namespace Controls
Public Class SecurityCodeXtraUserControl
    Private m_LicenseInfo As CLS_LicenseInfo
    ''' <summary>
    ''' Hace auto binding sobre una licencia
    ''' </summary>
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property

    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property

    Private Sub SecurityCodeXtraUserControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Bindings are added only if LicenseInfo is set at load time; if it is assigned later,
            ' the editors stay unbound.
            If Me.LicenseInfo IsNot Nothing Then
                'Binding manual de texteditors
                Me.SecurityCodeTextEdit.DataBindings.Add("Text", Me.LicenseInfo, "SecurityCode")
                Me.EmailTextEdit.DataBindings.Add("Text", Me.LicenseInfo, "Email")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Public Function EndCurrentEdit() As Boolean
        Try
            ' Pushes the typed text into LicenseInfo. If Load added no binding, this lookup
            ' throws, the message is shown and the function returns its default False.
            Me.SecurityCodeTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.EmailTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            EndCurrentEdit = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses the
    ''' offending editor.
    ''' </summary>
    Public Function DataIsValid() As Boolean
        If String.IsNullOrEmpty(Me.SecurityCodeTextEdit.Text.Trim) Then
            MessageBox.Show("Debe especificar el código de seguridad.")
            Me.SecurityCodeTextEdit.Focus()
            Return False
        End If
        ' Comparison is case-sensitive on trimmed text, so "Abc " matches "Abc" but not "abc".
        If String.Compare(SecurityCodeTextEdit.Text.Trim, ConfirmSecurityCodeTextEdit.Text.Trim, False) <> 0 Then
            MessageBox.Show("La confirmación del código de seguridad no concuerda.")
            Me.ConfirmSecurityCodeTextEdit.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Me.EmailTextEdit.Text.Trim) Then
            MessageBox.Show("Debe especificar el correo electrónico para recuperar el codigo de seguridad.")
            Me.EmailTextEdit.Focus()
            Return False
        End If
        ' The address is checked untrimmed, unlike the emptiness test above.
        If Not LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(Me.EmailTextEdit.Text) Then
            MessageBox.Show("Debe especificar una dirección de correo electrónico válida.")
            Me.EmailTextEdit.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only after a successful save. Invalid data or any exception falls through to
    ''' the default False.
    ''' </summary>
    Public Function SaveSecurityInfo() As Boolean
        Try
            ' Commits edits first so the LicenseInfo values sent below match what the user typed.
            EndCurrentEdit()
            If DataIsValid() Then
                LicenseServiceProxy.SaveSecurityInfo(LicenseInfo.Id, LicenseInfo.SecurityCode, LicenseInfo.Email, "", "")

                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

End Class
End Namespace
