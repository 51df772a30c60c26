' Lets the user unlock administrator access by typing a security code, which is checked against
' the code held in LicenseInfo. On a match the form sets AdminHasBeenValidated, returns
' DialogResult.OK and closes. The link opens a modal recovery form, xCNC160010 passing it the same
' license info and proxy. Each handler uses the shared bEnableEvents flag as a re-entry guard: it
' exits if the flag is clear, clears it, and restores it in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.Constants
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Forms
Public Class xCNC160010

    ''' <summary>
    ''' Boolean que indica que el administrador ha sido validado satisfactoriamente
    ''' </summary>
    Private m_AdminHasBeenValidated As Boolean
    ''' <summary>
    ''' Starts False, and only AcceptSimpleButton_Click changes it, so it reads True only after a
    ''' matching code.
    ''' </summary>
    Public Property AdminHasBeenValidated As Boolean
        Get
            Return m_AdminHasBeenValidated
        End Get
        Set(value As Boolean)
            m_AdminHasBeenValidated = value
        End Set
    End Property

    ''' <summary>
    ''' Informacion de la licencia
    ''' </summary>
    Private m_LicenseInfo As CLS_LicenseInfo
    ''' <summary>
    ''' Must be set before Accept is clicked; if it is Nothing, every code is rejected.
    ''' </summary>
    Public Property LicenseInfo As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Proxy del servicio de licencias
    ''' </summary>
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
    ''' <summary>
    ''' Not called here; it is only forwarded to xCNC170010.
    ''' </summary>
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property

    Private Sub xCNC160010_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' bStart is cleared before the bEnableEvents check, so the body runs at most once even if
        ' that check exits early.
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Name
        Try

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", NameOf(xCNC160010_Load), ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RecoverSecurityCodeLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles RecoverSecurityCodeLinkLabel.LinkClicked
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            ' Using disposes the recovery form once its modal dialog returns.
            Using Forma As New xCNC170010 With {.LicenseInfo = Me.LicenseInfo, .LicenseServiceProxy = Me.m_LicenseServiceProxy}
                Forma.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", NameOf(RecoverSecurityCodeLinkLabel_LinkClicked), ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage("Validando codigo de seguridad...")

            ' Only the typed text is trimmed, and ignoreCase False makes the match case-sensitive:
            ' with a stored "Ab12", an input of " Ab12 " passes but "ab12" fails.
            If Me.LicenseInfo IsNot Nothing AndAlso String.Compare(Me.LicenseInfo.SecurityCode, SecurityCodeTextEdit.Text.Trim, False) = 0 Then
                Me.AdminHasBeenValidated = True
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show("El código de seguridad especificado es inválido.")
                SecurityCodeTextEdit.Focus()
                SecurityCodeTextEdit.SelectAll()
                Me.AdminHasBeenValidated = False
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("{0}: {1}", NameOf(AcceptSimpleButton_Click), ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SelectProjectSimpleButton_Click(sender As Object, e As EventArgs) Handles SelectProjectSimpleButton.Click
        ' Closes without setting DialogResult, so a modal caller gets Cancel and
        ' AdminHasBeenValidated keeps its current value.
        Me.Close()
    End Sub
End Class
End Namespace
