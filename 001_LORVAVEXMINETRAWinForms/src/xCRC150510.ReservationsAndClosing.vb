' Handles two form events: emailing a reservation key to the client's contacts, and deciding
' whether the form may close. Sending reads the saved contacts, gets recipients through
' GetRemitentes, fills the configured template's placeholders and sends each mail over the
' configured SMTP server. Each send also records a follow-up. Each send sets SendMailBool, which
' the closing check reads, so sending a key lets a user without level 1 close without a scheduled
' follow-up.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.component
Imports LORVAVEX.EVRERA.BusinessLayer.Help
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports PROCNASA.Classes
Imports LORVAVEX.EVRERA.CRYSTALMODULE
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.xMVC.Interfaces

Partial Public Class xCRC150510

#Region "Variables"

#End Region

#Region "Eventos"

    Private Sub SendCveReservasBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As ItemClickEventArgs) Handles SendCveReservasBarButtonItem.ItemClick
        ' This flag is cleared while mails are sent and restored in Finally, so clicks that arrive
        ' meanwhile are ignored.
        If Not bEnableEvents Then Exit Sub

        Try

            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            ' A template id of zero or less means no template is configured.
            If CveReservasEmailTemplate > 0 Then
                Dim df = ContactDataset.HeaderTable

                If df IsNot Nothing AndAlso df.Rows.Count > 0 Then
                    Dim drs As DataTable = GetRemitentes(df)

                    If drs IsNot Nothing AndAlso drs.Rows.Count > 0 Then
                        Dim oCorreo As New CLS_EmailTemplate

                        Dim TemplateInfo As CLS_EmailTemplateInfo = oCorreo.GetEmailTemplate(CveReservasEmailTemplate)

                        SetProgramMessage("Enviando correos, espere un momento por favor...")

                        For Each dr As DataRow In drs.Rows
                            Dim sEmail As String = dr("email").ToString.Trim
                            Dim sName As String = dr("nombre").ToString.Trim
                            Dim sNumDoc As Integer = 0

                            ' Only a non-null, numeric, positive num_doc is kept. For example "12"
                            ' gives 12, while DBNull, "abc" or 0 leave 0 and the row is skipped
                            ' without any message.
                            If Not IsDBNull(dr("num_doc")) AndAlso IsNumeric(dr("num_doc")) AndAlso CInt(dr("num_doc")) > 0 Then sNumDoc = CInt(dr("num_doc"))

                            If sNumDoc > 0 Then

                                ' An empty or invalid address stops the whole loop through Exit
                                ' Sub. Contacts already mailed stay mailed, the success message is
                                ' not shown, and Finally still resets the cursor and the flag.
                                If Not String.IsNullOrEmpty(sEmail) AndAlso CLS_Email.IsValidEmailAddress(sEmail) Then
                                    Dim oTo As New List(Of String)
                                    oTo.Add(sEmail)

                                    Dim sBody As String = TemplateInfo.Body

                                    sBody = Replace(sBody, "{Now}", Date.Now.ToLongDateString)
                                    sBody = Replace(sBody, "{CompanyName}", NombreComercialTextEdit.Text)
                                    ' The city placeholder becomes "City, State". With no state
                                    ' selected it becomes "City, " with a trailing comma.
                                    sBody = Replace(sBody, "{CompanyCity}", String.Format("{0}, {1}", CiudadTextEdit.Text, IIf(Not EstadoLookUpEdit.EditValue Is Nothing AndAlso Not IsDBNull(EstadoLookUpEdit.EditValue), EstadoLookUpEdit.Text, "")))
                                    sBody = Replace(sBody, "{ContactName}", sName)
                                    sBody = Replace(sBody, "{CveFront}", ClaveTextEdit.Text)
                                    sBody = Replace(sBody, "{UserName}", gUsuario.Nombre)

                                    ' For each recipient, the user's phone is looked up by the
                                    ' user's initials and taken from the first row. If no row
                                    ' matches, {UserPhone} stays in the body unchanged.
                                    Dim ds As New CLS_BookDataset(New CLS_PasswordsTable().BookName, String.Format("INICPW = '{0}'", gUsuario.Iniciales))

                                    If ds.HeaderTable IsNot Nothing AndAlso ds.HeaderTable.Rows.Count > 0 Then
                                        sBody = Replace(sBody, "{UserPhone}", ds.HeaderTable.Rows(0)("telefono").ToString.Trim)
                                    End If

                                    SetProgramMessage(String.Format("Enviando correo a [{0}]...", sName))

                                    CLS_Email.SendEmailMessage(WelraviaGeneralConfig.SmtpServer, WelraviaGeneralConfig.SmtpPort, WelraviaGeneralConfig.SmtpLogin, WelraviaGeneralConfig.SmtpPass, gUsuario.Correo, TemplateInfo.DisplayName, oTo, TemplateInfo.Subject, sBody, False, True, Nothing, WelraviaGeneralConfig.SmtpSSL)

                                    RegistraSeguimiento("Envío Clave de Reserva")

                                    ' The flag is set only after a mail has been sent; contacts
                                    ' that were skipped do not set it.
                                    Me.SendMailBool = True
                                Else
                                    MessageBox.Show(String.Format("El correo del contacto: [{0}] no es un correo válido, favor de verificar.", sName), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Exit Sub
                                End If
                            End If
                        Next

                        MessageBox.Show("Envío de correo terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("Debe primero guardar los datos de algún contacto para poder utilizar esta opción.")
                End If
            Else
                MessageBox.Show("No hay ninguna plantilla configurada para esta opción en la configuración general.")
            End If
        Catch ex As Exception
            ' Any failure shows its message prefixed with the handler name; mails sent before the
            ' failure are not undone.
            MessageBox.Show(String.Format("SendCveReservasBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            Me.bEnableEvents = True
        End Try
    End Sub

    Private Sub SAFIClientEditForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' GetChanges returns Nothing when there are no pending edits. Only the header table is
        ' checked.
        Dim chgdt As DataTable = ClientDocument.dtEnc.GetChanges

        If chgdt IsNot Nothing AndAlso chgdt.Rows.Count > 0 Then
            ' Answering No cancels the close, but the schedule check below still runs and can show
            ' its own message too.
            If MessageBox.Show("¿Desea salir sin guardar los cambios?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If

        Dim oUsuario As CLS_USUARIO = gUsuario

        ' Finds this client's appointments with estatus below 3 that start today or later. The
        ' dateadd/datediff pair drops the time of day, so an appointment at 15:30 today counts.
        Dim Ds As New CLS_BookDataset(New CLS_ScheduleAppointment().BookName, String.Format("idhelp1 = {0} and estatus < 3 and dateadd(dd, datediff(dd, 0, fechainicio), 0) >= '{1}'", ClientId, New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).ToString("MM/dd/yyyy")))

        ' The close is blocked unless such an appointment exists, a mail was sent, or the user's
        ' Nivel is 1.
        If (Ds Is Nothing OrElse Not Ds.HeaderTable.Rows.Count > 0) AndAlso Not SendMailBool AndAlso oUsuario.Nivel <> 1 Then
            MessageBox.Show("La empresa debe tener un seguimiento calendarizado.")
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
