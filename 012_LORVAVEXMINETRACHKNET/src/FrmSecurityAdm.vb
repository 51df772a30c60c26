' Lets the user edit the security profile of one license: security code, e-mail, and secret
' question and answer. On first activation it loads the stored values for LicenseCode and may
' replace the code with proposedCode. The accept button validates the input, copies it into a
' license object and stores it through UpdateSecurityData. Callers set LicenseCode,
' finishWhenSaving and proposedCode before showing the form, and can read savedOK afterwards.
Imports System.Data.SqlClient

Partial Public Class FrmSecurityAdm
    Inherits System.Windows.Forms.Form

#Region " ----- INICIO: DECLARACIONES GENERALES ----- "
    '---------------------------------------------------------------------------------
    'METODO   : DECLARACIONES GENERALES
    'COMENTARIO:
    'Parametro:
    '---------------------------------------------------------------------------------
    'DECLARACION CONEXIONES
    Dim connMaster As New SqlConnection
    Dim connBDNueva As New SqlConnection
    Dim connPrueba As New SqlConnection
    'DECLARACION COMANDOS
    Dim Comm As New SqlCommand

    'CARTEL DE MENSAJE
    Dim Mensaje As String
    Public LicenseCode As String
    Public LicenseObjectId As String
    ''' <summary>
    ''' Stays true until the first Activated event has loaded the data, so later reactivations do
    ''' not overwrite the user's edits.
    ''' </summary>
    Private inicio As Boolean = True
    ''' <summary>
    ''' When true, a successful save closes the form, and a non-blank proposedCode prefills the
    ''' security code on load.
    ''' </summary>
    Public finishWhenSaving As Boolean = False
    ''' <summary>
    ''' Set only after UpdateSecurityData reports success, so the caller can tell whether the
    ''' profile was stored.
    ''' </summary>
    Public savedOK As Boolean = False
    Public proposedCode As String     'could propose to train user in starting a system

#End Region 'DECLARACIONES GENERALES 

#Region " Codigo generado por el Diseñador de Windows Forms "
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicializacion después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim LICLocal As New PROCNASA.Classes.CLS_LIC_LOCAL
        LICLocal.IdLicencia = LicenseCode
        Dim newSeccod As String = Me.txtSecurityCode.Text.Trim
        Dim newEmail As String = Me.txtEmail.Text.Trim
        ' A blank code is allowed. Answering Yes returns to the form so a code can be typed, while
        ' No goes on and saves it blank.
        If Len(newSeccod) = 0 Then
            If MessageBox.Show("El Codigo de Seguridad esta en blanco. " & vbCrLf & _
                               "Aunque el Sistema lo permite de esa manera, es muy importante por su seguridad el establecer un codigo." & vbCrLf & _
                               "Desea establecer un Codigo que no sea blanco?", "Confirme", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes _
                            Then Exit Sub
        End If

        ' An empty e-mail skips the format check, but it still has to equal the confirmation box,
        ' so two empty boxes pass.
        If Len(newEmail) > 0 Then
            If EmailAddressCheck(newEmail) = False Then
                MessageBox.Show("Por favor revise la direccion de E-mail", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        'La anterior revision no es suficiente

        If newEmail <> Me.txtEmail2.Text.Trim Then
            MessageBox.Show("El E-Mail no concuerda con la confirmacion. Por favor revise la direccion de E-mail", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        LICLocal.CodigoSeguridad = newSeccod
        LICLocal.Email = newEmail
        LICLocal.PreguntaSecreta = Me.txtSecretQuestion.Text.Trim
        LICLocal.RespuestaSecreta = Me.txtSecretAnswer.Text.Trim
        ' The confirmation is cleared before the save whether or not it succeeds, so any further
        ' save needs it retyped.
        Me.txtEmail2.Text = ""
        If PROCNASA.Classes.CLS_LIC_LOCAL.UpdateSecurityData([GLOBAL].gCONFIG, LICLocal) Then
            Me.savedOK = True
            MessageBox.Show("Perfil de Seguridad Actualizado Correctamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If Me.finishWhenSaving Then
                Me.Dispose()
            End If
        Else
            MessageBox.Show("Error al intentar actualizar Perfil de Seguridad", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub
    Private Function EmailAddressCheck(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        If emailAddressMatch.Success Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If
    End Function

    Private Sub FrmSecurityAdm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.inicio Then
            Me.inicio = False
            Me.Cursor = Cursors.WaitCursor
            ' LicenseCode must hold an integer here, because CInt converts it to read the stored
            ' profile through the license connection string.
            Dim LICFromBase As New PROCNASA.Classes.CLS_LIC_LOCAL([GLOBAL].gCONFIG.CONN_STRING_LICENSE, CInt(LicenseCode))
            Me.txtSecurityCode.Text = LICFromBase.CodigoSeguridad
            Me.txtEmail.Text = LICFromBase.Email
            Me.txtSecretQuestion.Text = LICFromBase.PreguntaSecreta
            Me.txtSecretAnswer.Text = LICFromBase.RespuestaSecreta
            ' proposedCode is consulted only when finishWhenSaving is set, and then it must not be
            ' Nothing, since Trim is called on it. A blank value keeps the stored code.
            If Me.finishWhenSaving Then
                If Len(Me.proposedCode.Trim) > 0 Then
                    Me.txtSecurityCode.Text = Me.proposedCode.Trim
                End If
            End If

            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Left empty, because loading waits for the first Activated event.
    ''' </summary>
    Private Sub FrmSecurityAdm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub FrmSecurityAdm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form the same way as the exit button, without saving.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub
End Class
