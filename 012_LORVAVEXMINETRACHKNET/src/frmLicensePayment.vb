' Looks up a license from a serial typed in four four-character boxes and records a payment
' against it, updating its limits and expiry date. Each box's TextChanged calls enableButtons,
' which enables the accept button and loads the license through populateFields once the four boxes
' hold 16 characters in total. F4 or a double-click on the first box fills all four boxes from a
' pick list. On accept, btnAceptar_Click checks the dates and the amount, reloads the license,
' copies the form values onto it and saves them with InsertPaymentInfo. The global connection
' settings gCONFIG and gClient are shared with the rest of the program.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.Classes
Public Class frmLicensePayment

    Private Sub txtlicense1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense1.TextChanged
        enableButtons("")
        ' Once this box holds four trimmed characters, focus jumps to the next box so the serial
        ' can be typed straight through.
        If Len(txtLicense1.Text.Trim) = 4 Then
            txtLicense2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' val1 is passed through to populateFields. Because every box's TextChanged comes here, each
    ''' edit that leaves the total at 16 reloads the license from the database. Boxes filled as
    ''' 4+4+4+4 enable the button; 4+4+4+3 disables it.
    ''' </summary>
    Private Sub enableButtons(ByVal val1 As String)
        If txtLicense1.Text.Trim.Length + txtLicense2.Text.Trim.Length + txtLicense3.Text.Trim.Length + txtLicense4.Text.Trim.Length = 16 Then
            btnAceptar.Enabled = True

            ' The wait cursor covers the database lookup and is reset straight after it.
            Cursor = Cursors.WaitCursor

            populateFields(val1)

            Cursor = Cursors.Default
        Else
            btnAceptar.Enabled = False
        End If
    End Sub

    Private Sub txtlicense2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense2.TextChanged
        enableButtons("")
        If Len(txtLicense2.Text.Trim) = 4 Then
            txtLicense3.Focus()
        End If
    End Sub

    Private Sub txtlicense3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense3.TextChanged
        enableButtons("")
        If Len(txtLicense3.Text.Trim) = 4 Then
            txtLicense4.Focus()
        End If

    End Sub

    Private Sub txtlicense4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicense4.TextChanged
        ' Unlike the other boxes, this one moves focus to the expiry date before it checks the
        ' length.
        If Len(txtLicense4.Text.Trim) = 4 Then
            dtpExpiryDate.Focus()
        End If

        enableButtons("")
    End Sub

    ''' <summary>
    ''' Resets the license details and payment inputs to their defaults of 3 projects and 2 users.
    ''' The serial boxes and the payment date are left as they are.
    ''' </summary>
    Private Sub clearFields()
        txtnombre.Text = ""
        dtpExpiryDate.Value = Now
        updMaxProjects.Value = 3
        updMaxUsers.Value = 2
        lblCreationDate.Text = ""
        lblVerification.Text = ""
        lblStatus.Text = ""

        txtAmount.Text = ""
        txtComment.Text = ""
    End Sub

    Private Sub populateFields(ByVal val1 As String)
        Dim strSerial As String
        Dim license As CLS_LIC_LOCAL

        ' Rebuilds the dashed serial from the boxes, e.g. "ABCD", "EFGH", "IJKL", "MNOP" gives
        ' "ABCD-EFGH-IJKL-MNOP".
        strSerial = txtLicense1.Text.Trim & "-" & txtLicense2.Text.Trim & "-" & txtLicense3.Text.Trim & "-" & txtLicense4.Text.Trim

        ' Clearing first means a serial that isn't found leaves no details from an earlier license
        ' on screen.
        Call clearFields()

        license = New CLS_LIC_LOCAL(gCONFIG.CONN_STRING_LICENSE, strSerial)
        ' A negative IdLicencia is how a missing serial is detected, both here and in
        ' btnAceptar_Click.
        If license.IdLicencia < 0 Then
            MessageBox.Show("La licencia especificada no existe", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicense1.Focus()
            btnAceptar.Enabled = False
        Else
            txtnombre.Text = license.ClientName
            dtpExpiryDate.Value = license.FechaCaducidad
            updMaxProjects.Value = license.MaxProyectos
            updMaxUsers.Value = license.MaxUsuarios

            lblCreationDate.Text = license.CreationDate
            lblVerification.Text = license.FechaUltimaVerificacion
            ' A status of 0 shows as Normal and any other value as Suspendida.
            If license.EstatusLicencia = 0 Then
                lblStatus.Text = "Normal"
            Else
                lblStatus.Text = "Suspendida"
            End If
        End If
    End Sub

    Private Sub license1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLicense1.KeyDown
        Try
            If e.KeyCode = Keys.F4 Then
                Call LicenseHelp_(txtLicense1)
            End If
        Catch exc As Exception
            MessageBox.Show("txtIniJefe_KeyDown: " & exc.Message)
        End Try
    End Sub

    Private Sub txtLicense1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicense1.DoubleClick
        Call LicenseHelp_(txtLicense1)
    End Sub

    Private Sub txtLicense1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicense1.GotFocus
        lblEstatus.Text = "<F4> Ayuda licencias"
    End Sub

    Private Sub txtLicense1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicense1.LostFocus
        lblEstatus.Text = ""
    End Sub

    ''' <summary>
    ''' Passes the full license table and the box's trimmed text to ayudaF4x_. If a row comes back,
    ''' its SERIAL is split back into the four boxes.
    ''' </summary>
    Private Sub LicenseHelp_(ByVal txtLicense As TextBox)
        Dim dt As DataTable
        Dim dr As DataRow

        Try
            dt = CLS_LIC_LOCAL.getAllLicense(gCONFIG.CONN_STRING_LICENSE)
            dr = PROCNASA.Funciones.ayudaF4x_(dt, txtLicense.Text.Trim, "Ayuda de Licencias", "SERIAL", "Serie de la Licencia", "", "", "", "", "", "")

            If Not dr Is Nothing Then
                ' The offsets 0, 5, 10 and 15 skip the dashes at positions 4, 9 and 14. A trimmed
                ' serial shorter than 19 characters makes Substring throw, and the catch below
                ' reports it. Each assignment fires that box's TextChanged handler.
                txtLicense1.Text = dr.Item("SERIAL").ToString.Trim.Substring(0, 4)
                txtLicense2.Text = dr.Item("SERIAL").ToString.Trim.Substring(5, 4)
                txtLicense3.Text = dr.Item("SERIAL").ToString.Trim.Substring(10, 4)
                txtLicense4.Text = dr.Item("SERIAL").ToString.Trim.Substring(15, 4)
                Application.DoEvents()
            End If

        Catch exc As Exception
            MessageBox.Show("LicenseHelp_: " & exc.Message)
        End Try
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Dim strSerial As String
        Dim license As CLS_LIC_LOCAL
        Dim results As Boolean
        Dim nAmount As Double
        Dim hours As Long
        Dim currentDate As DateTime
        Dim days As Integer

        currentDate = Now
        ' validar si la fecha de caducidad es valida
        days = DateDiff(DateInterval.Day, currentDate, dtpExpiryDate.Value)
        If days < 0 Then
            MessageBox.Show("La fecha de caducidad no puede ser menor a la del dia de hoy", "Aviso")
            Return
        ElseIf days > (12 * 30) + (6 * 30) Then
            MessageBox.Show("La fecha de caducidad no puede estar a mas de 18 meses en el futuro", "Aviso")
            Return
        End If

        strSerial = txtLicense1.Text.Trim & "-" & txtLicense2.Text.Trim & "-" & txtLicense3.Text.Trim & "-" & txtLicense4.Text.Trim
        Cursor = Cursors.WaitCursor
        ' The license is read again at save time, so a serial that no longer exists is caught
        ' before anything is written.
        license = New CLS_LIC_LOCAL(gCONFIG.CONN_STRING_LICENSE, strSerial)
        Cursor = Cursors.Default
        If license.IdLicencia < 0 Then
            MessageBox.Show("La licencia especificada no existe", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicense1.Focus()
            btnAceptar.Enabled = False
            Return
        End If

        ' validar que el usuario haya especificado el monto
        If txtAmount.Text.Trim.Length = 0 Then
            txtAmount.Focus()
            MessageBox.Show("Por favor especifique el monto del pago", "Aviso")
            Return
        Else
            Try
                ' CDbl throws on text it cannot convert, and that is reported as a non-numeric
                ' amount.
                nAmount = CDbl(txtAmount.Text.Trim)
            Catch ex As Exception
                txtAmount.Focus()
                MessageBox.Show("El monto debe ser numerico", "Aviso")
                Return
            End Try

            ' Only values below zero are rejected here.
            If nAmount < 0 Then
                txtAmount.Focus()
                MessageBox.Show("El monto debe ser mayor a cero", "Aviso")
                Return
            End If
        End If

        ' DateDiff counts hour boundaries from the payment date to now, so a payment date after
        ' the current hour gives a negative count.
        hours = DateDiff(DateInterval.Hour, dtpPaymentDate.Value, Now)
        If hours < 0 Then
            dtpPaymentDate.Focus()
            MessageBox.Show("La fecha de pago debe ser menor a la fecha actual", "Aviso")
            Return
        End If

        ' Form values overwrite the fields of the freshly loaded license, and the whole object is
        ' handed to InsertPaymentInfo.
        license.PaymentAmount = nAmount
        license.PaymentComment = txtComment.Text.Trim
        license.PaymentDate = dtpPaymentDate.Value

        license.MaxProyectos = updMaxProjects.Value
        license.MaxUsuarios = updMaxUsers.Value
        license.FechaCaducidad = dtpExpiryDate.Value

        ' A message is shown only on success. The form is reset below whatever the result.
        results = CLS_LIC_LOCAL.InsertPaymentInfo(gCONFIG, license)
        If results Then
            MessageBox.Show("Pago registrado correctamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Call clearFields()
        ' Emptying the boxes fires their TextChanged handlers, which keep the button disabled
        ' because the total is below 16.
        txtLicense1.Text = ""
        txtLicense2.Text = ""
        txtLicense3.Text = ""
        txtLicense4.Text = ""
        btnAceptar.Enabled = False

        txtLicense1.Focus()
    End Sub

    Private Sub frmLicensePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' mostrar cliente
        txtFather.Text = gClient.Name & " (Clave numerica: " & CStr(gClient.Id) & ")"
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub frmLicensePayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

    End Sub

    Private Sub frmLicensePayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form by disposing it.
        If e.KeyCode = Keys.Escape Then
            Dispose()
        End If

    End Sub
End Class
