' Form that lets a user recover a license security code. On first load it binds the secret
' question of the assigned license info to a text box. On accept it asks the assigned service
' proxy to recover the code for that license's Id, shows the stored email address as the recipient
' and closes with OK. Both properties must be set before the form is shown.
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.Helpers
Imports System.Runtime.CompilerServices

Namespace Forms
Public Class xCNC170010

#Region " Core Services Configuration "
    ''' <summary>
    ''' Supplies the SecretQuestion bound on load and the Id and Email used on accept.
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Performs the recovery call; if it is Nothing, accept falls into the catch and the form stays
    ''' open.
    ''' </summary>
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property
#End Region '/ Core Services Configuration


    Private Sub xCNC170010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' bStart lets the binding be added only on the first Load, and bEnableEvents blocks
        ' reentry while work runs.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                Cursor = Cursors.WaitCursor

                Me.FormNameBarStaticItem.Caption = Name

                Try
                    ' If the binding fails, the error is shown in a message box and the form still
                    ' opens.
                    Me.SecretQuestionTextEdit.DataBindings.Add("Text", LicenseInfo, "SecretQuestion")
                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBP170010_Load: {0}", ex.Message))
                Finally
                    ' The Finally block clears the status message, re-enables events and restores
                    ' the cursor, even after an error.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            Try

                Dim obLicense As New CLS_License
                ' If this call throws, the success message and close are skipped and the user can
                ' retry.
                LicenseServiceProxy.RecoverSecurityCode(LicenseInfo.Id)
                MessageBox.Show(String.Format("Codigo de seguridad enviado por correo electrónico a: [{0}]", LicenseInfo.Email), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Lets the code that showed this dialog detect success.
                DialogResult = DialogResult.OK
                Me.Close()
            Catch ex As Exception
                MessageBox.Show(String.Format("AcceptSimpleButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

End Class
End Namespace
