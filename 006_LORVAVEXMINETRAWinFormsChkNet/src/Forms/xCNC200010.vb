' Shows a dialog that saves a security profile through an embedded security-code control. The
' caller sets LicenseInfo and LicenseServiceProxy before showing it, and both properties pass
' their values on to the control. Accept calls the control's SaveSecurityInfo. The dialog closes
' with OK only when that call returns True. The bEnableEvents flag is cleared during each
' handler's work and restored in Finally, so handlers guarded by it are ignored while one is
' running.
Imports LORVAVEX.MINETRA.Library.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Forms
Public Class xCNC200010

#Region "Events Modifies"
    ''' <summary>
    ''' Backing field for LicenseInfo. The setter also hands the same value to the security control,
    ''' so the form and the control read the same license data.
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    Public Property LicenseInfo As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(value As CLS_LicenseInfo)
            m_LicenseInfo = value
            ' The value must reach the control before Accept is pressed, because SaveSecurityInfo
            ' runs inside the control.
            SecurityCodeXtraUserControl1.LicenseInfo = value
        End Set
    End Property

    ''' <summary>
    ''' There is no field of its own here. The proxy lives on the control, so the getter returns
    ''' whatever the control currently holds.
    ''' </summary>
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Get
            Return Me.SecurityCodeXtraUserControl1.LicenseServiceProxy
        End Get
        Set(value As CLS_LicenseServiceProxy)
            Me.SecurityCodeXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property
#End Region

#Region "Form & Controls Events"
    Private Sub xCNC200010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart is cleared first, so this setup runs only on the first Load.
        If (bStart) Then
            bStart = False
            'Normal Code
            If (bEnableEvents) Then
                ' Clearing the flag makes the other handlers guarded by it do nothing until
                ' Finally sets it back.
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.UserNameBarStaticItem.Caption = ""
                Try
                Catch ex As Exception
                    MessageBox.Show(String.Format("xCNC200010_Load: {0}", ex.Message))
                Finally
                    Me.SetProgramMessage("")
                    ' Finally restores the flag and the cursor even after an exception. Without
                    ' this, the form would stay locked and show the wait cursor.
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Guardando la información de seguridad...")
                ' When the save returns False, the dialog stays open with its DialogResult
                ' unchanged, so the user can correct the data and retry.
                If (Me.SecurityCodeXtraUserControl1.SaveSecurityInfo) Then
                    MessageBox.Show("Perfil de seguridad guardado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                ' The message is prefixed with the handler name. The dialog stays open after any
                ' exception.
                MessageBox.Show(String.Format("AcceptSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region


End Class
End Namespace
