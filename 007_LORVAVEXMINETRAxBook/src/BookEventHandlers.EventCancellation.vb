' Sends an email when a booked event is cancelled, and fills a booking form's event dates from a
' selected appointment. EventosNetNotificarCancelacion checks whether the form's document status
' reads "Cancelado" and, if so, passes the form's ClientId as the event id to
' EventosNETEnviarCorreoCancelacion. That routine reads the notification switch and recipient
' lists, lets the user correct bad addresses, gathers the event, executive, company, contact and
' income total with several queries, and sends an HTML message using SMTP settings from a
' configuration row. Every method takes its form as Object, so member calls are late-bound, and
' each method reports exceptions in a message box instead of rethrowing them.
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Acts as the gate for the cancellation mail: nothing is sent unless every nested condition
    ''' holds and the status text matches exactly.
    ''' </summary>
    Public Shared Sub EventosNetNotificarCancelacion(eBookForm As Object)
        Try
            Dim blnNotificarCancelacion As Boolean = False

            If eBookForm IsNot Nothing Then
                ' Compares only the simple runtime type name of the form, so any other form, or a
                ' form without a document UI, leaves the flag False and sends nothing.
                If eBookForm.GetType().Name = "xEBC850010" Then
                    If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                        Dim strNumDoc As String = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("ESTATUS").ToString().Trim()

                        ' The comparison is case-sensitive and runs after Trim, so " Cancelado "
                        ' matches but "cancelado" does not.
                        If strNumDoc = "Cancelado" Then
                            blnNotificarCancelacion = True
                        End If

                    End If
                End If
            End If

            If blnNotificarCancelacion Then
                ' ClientId is read late-bound and converted to the Integer parameter, so it must
                ' hold the event's NUM_DOC for the later lookups to find the event.
                EventosNETEnviarCorreoCancelacion(eBookForm.ClientId)
            End If
        Catch ex As Exception
            ' Any failure, including one raised inside the mailing routine's own handler path,
            ' ends here as an informational message and is not propagated to the caller.
            MessageBox.Show(String.Format("EventosNetNotificarcancelacion: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: the notification switch, then SMTP settings, then recipient
    ''' validation, then data gathering, then the send. An early exit at any stage means no email,
    ''' and the SMTP row is only used in the final call.
    ''' </summary>
    Public Shared Sub EventosNETEnviarCorreoCancelacion(IdEvento As Integer)
        Try
            '1. Enviar correo de cancelación.
            Dim objLibMaestra As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA()
            Dim SystemConnStr As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            Dim strHeaderTable As String = String.Empty
            Dim strSqlCmd As String = String.Empty

            Dim strEmailPara As String = String.Empty
            Dim strEmailCc As String = String.Empty

            Dim blnNotificarCancelacion As Boolean = False
            Dim dtbResults As DataTable

            '##########################################################################################
            'Variables para enviar notificación.
            Dim strAsuntoCorreo As String
            Dim strCuerpoCorreo As String
            Dim strCuerpoCorreoFormato As String

            Dim strEjecutivo As String
            Dim strEjecutivoNombre As String

            Dim strContacto As String
            Dim strEmpresa As String
            Dim strEmpresaNombre As String
            Dim strTelefonoFijo As String
            Dim strTelefonoMovil As String

            Dim strFechaEvento As String
            Dim strMotivoCancelacion As String
            Dim strFechaCancelacion As String
            Dim strViaCancelacion As String
            Dim strFormaEnterarse As String

            Dim strTotal As String

            Dim drReader As DataRow
            '##########################################################################################

            strHeaderTable = objLibMaestra.GetHeaderTableName("BANQ_GralConfig")

            ' Only the first row returned is used; it supplies both the on/off switch and the
            ' semicolon-separated To and CC lists.
            strSqlCmd = String.Format("select top 1 NotificarCancelacion, CorreoCancelacionPara, CorreoCancelacionCC " +
                "from {0} where NUM_DOC>0", strHeaderTable)
            dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

            If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                strEmailPara = dtbResults.Rows(0)("CorreoCancelacionPara").ToString().Trim()
                strEmailCc = dtbResults.Rows(0)("CorreoCancelacionCC").ToString().Trim()

                ' An empty switch value leaves notification off. Otherwise CType converts the text
                ' to Boolean, so "True" or a nonzero numeric string turns it on, and unconvertible
                ' text throws into the Catch below.
                If Not String.IsNullOrEmpty(dtbResults.Rows(0)("NotificarCancelacion").ToString().Trim()) Then
                    blnNotificarCancelacion = CType(dtbResults.Rows(0)("NotificarCancelacion").ToString().Trim(), Boolean)
                End If
            End If

            ' With no configuration row or the switch off, the method returns silently without
            ' prompting the user or touching SMTP settings.
            If Not blnNotificarCancelacion Then
                Exit Sub
            End If

            strSqlCmd = "select top 1 * from dbconfig99;"
            ' The SMTP settings come from a different connection than the event data. If that
            ' query returns no row, the whole mailing block is skipped and no message is shown.
            dtbResults = ExecuteDatatable(strSqlCmd, LORVAVEX.EVRERA.GLOBAL.CONFIG.WelraviaConnectionString)

            If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                'Enviar correo
                drReader = dtbResults.Rows(0)

                'Inicializar variables.
                strEjecutivo = String.Empty
                strEjecutivoNombre = String.Empty

                strContacto = String.Empty
                strEmpresa = String.Empty
                strEmpresaNombre = String.Empty
                strTelefonoFijo = String.Empty
                strTelefonoMovil = String.Empty

                strFechaEvento = String.Empty
                strMotivoCancelacion = String.Empty
                strViaCancelacion = String.Empty
                strFormaEnterarse = String.Empty
                strFechaCancelacion = String.Empty
                strTotal = String.Empty

                'Validación de correos.
                'Inicio.
                Dim blnEmailParaOk As Boolean = True
                Dim lstEmailPara As New List(Of String)

                For Each item As String In strEmailPara.Split(";")
                    If Not String.IsNullOrEmpty(item.Trim()) Then
                        lstEmailPara.Add(item.Trim())
                    End If
                Next

                ' An empty To list counts as a failure, unlike the CC list, because the message
                ' needs at least one main recipient.
                If lstEmailPara.Count <= 0 Then
                    blnEmailParaOk = False
                End If

                For Each item As String In lstEmailPara
                    If String.IsNullOrEmpty(item.Trim()) Then
                        blnEmailParaOk = False
                    Else
                        ' One address rejected by CLS_Email.IsValidEmailAddress marks the whole To
                        ' list as bad and triggers the prompt below.
                        If Not CLS_Email.IsValidEmailAddress(item.Trim()) Then
                            blnEmailParaOk = False
                        End If
                    End If
                Next

                If Not blnEmailParaOk Then
                    ' The prompt is prefilled with the current list, and the edited text replaces
                    ' it. Pressing Cancel returns an empty string, which fails the re-check and
                    ' aborts.
                    strEmailPara = InputBox("No se encuentran configurados los correos de los destinatarios o algunos no son válidos, verifique que sea correcto:", "Notificar cancelación", strEmailPara, -1, -1)

                    lstEmailPara.Clear()
                    blnEmailParaOk = True

                    For Each item As String In strEmailPara.Split(";")
                        If Not String.IsNullOrEmpty(item.Trim()) Then
                            lstEmailPara.Add(item.Trim())
                        End If
                    Next

                    If lstEmailPara.Count <= 0 Then
                        blnEmailParaOk = False
                    End If

                    For Each item As String In lstEmailPara
                        If String.IsNullOrEmpty(item.Trim()) Then
                            blnEmailParaOk = False
                        Else
                            If Not CLS_Email.IsValidEmailAddress(item.Trim()) Then
                                blnEmailParaOk = False
                            End If
                        End If
                    Next

                    ' The user gets one correction attempt. A second failure ends the method
                    ' without sending.
                    If Not blnEmailParaOk Then
                        MessageBox.Show("No se ha notificado la cancelación del evento.")
                        Exit Sub
                    End If
                End If

                ' CC is optional: an empty CC list stays valid, and only malformed entries cause a
                ' prompt.
                Dim lstEmailCcOk As Boolean = True
                Dim lstEmailCc As New List(Of String)

                For Each item As String In strEmailCc.Split(";")
                    If Not String.IsNullOrEmpty(item.Trim()) Then
                        lstEmailCc.Add(item.Trim())
                    End If
                Next

                For Each item As String In lstEmailCc
                    If String.IsNullOrEmpty(item.Trim()) Then
                        lstEmailCcOk = False
                    Else
                        If Not CLS_Email.IsValidEmailAddress(item.Trim()) Then
                            lstEmailCcOk = False
                        End If
                    End If
                Next

                If Not lstEmailCcOk Then
                    ' Same single-correction prompt as for the To list, but a failed re-check does
                    ' not abort the send.
                    strEmailCc = InputBox("No se podrá enviar una copia del correo a algunos destinatarios, verifique que sea correcto:", "Notificar cancelación (Copias a correos)", strEmailCc, -1, -1)

                    lstEmailCc.Clear()
                    lstEmailCcOk = True

                    For Each item As String In strEmailCc.Split(";")
                        If Not String.IsNullOrEmpty(item.Trim()) Then
                            lstEmailCc.Add(item.Trim())
                        End If
                    Next

                    For Each item As String In lstEmailCc
                        If String.IsNullOrEmpty(item.Trim()) Then
                            lstEmailCcOk = False
                        Else
                            If Not CLS_Email.IsValidEmailAddress(item.Trim()) Then
                                lstEmailCcOk = False
                            End If
                        End If
                    Next

                    ' After a second bad CC list, the invalid entries are dropped and the valid
                    ' ones are still copied.
                    If Not lstEmailCcOk Then
                        'No se podrá enviar una copia del correo a algunos destinatarios, se descartan los inválidos.
                        Dim lstEmailCcInvalidos As New List(Of String)

                        ' Invalid entries are collected first and removed afterwards, because
                        ' removing items from lstEmailCc while enumerating it with For Each would
                        ' throw.
                        For Each item As String In lstEmailCc
                            If Not String.IsNullOrEmpty(item.Trim()) Then
                                If Not CLS_Email.IsValidEmailAddress(item.Trim()) Then
                                    lstEmailCcInvalidos.Add(item)
                                End If
                            End If
                        Next

                        For Each item As String In lstEmailCcInvalidos
                            lstEmailCc.Remove(item)
                        Next

                        lstEmailCcInvalidos.Clear()
                    End If
                End If
                'Final.

                strHeaderTable = objLibMaestra.GetHeaderTableName("BANQ_EVENTOS")

                ' Reads the cancelled event by its NUM_DOC. If there is no matching row, every
                ' field stays an empty string and the mail is still sent with blanks.
                strSqlCmd = String.Format("select FHAEVENTO,MotivoCancelacion,ViaCancelacion,FechaCancelacion,FormaEnterarse,Ejecutivo,Empresa " +
                    "from {0} where NUM_DOC>0 and NUM_DOC = {1}", strHeaderTable, IdEvento)
                dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

                If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                    If Not String.IsNullOrEmpty(dtbResults.Rows(0)("FHAEVENTO").ToString().Trim()) Then
                        ' The stored value is parsed as a Date and shown with the "f" pattern
                        ' (long date plus short time) in the current culture. Text that cannot be
                        ' parsed throws into the Catch.
                        strFechaEvento = Format(CType(dtbResults.Rows(0)("FHAEVENTO").ToString().Trim(), Date), "f")
                    End If

                    If Not String.IsNullOrEmpty(dtbResults.Rows(0)("FechaCancelacion").ToString().Trim()) Then
                        strFechaCancelacion = Format(CType(dtbResults.Rows(0)("FechaCancelacion").ToString().Trim(), Date), "f")
                    End If

                    strMotivoCancelacion = dtbResults.Rows(0)("MotivoCancelacion").ToString().Trim()
                    strViaCancelacion = dtbResults.Rows(0)("ViaCancelacion").ToString().Trim()
                    strFormaEnterarse = dtbResults.Rows(0)("FormaEnterarse").ToString().Trim()
                    strEjecutivo = dtbResults.Rows(0)("Ejecutivo").ToString().Trim()
                    strEmpresa = dtbResults.Rows(0)("Empresa").ToString().Trim()
                End If

                strHeaderTable = objLibMaestra.GetHeaderTableName("BANQ_Ejecutivos")

                ' Single quotes in the executive key are doubled so that the value stays inside
                ' the SQL string literal.
                strSqlCmd = String.Format("select top 1 Nombre from {0} where NUM_DOC>0 and Clave = '{1}'", strHeaderTable, strEjecutivo.Replace("'", "''"))
                dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

                If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                    strEjecutivoNombre = dtbResults.Rows(0)("Nombre").ToString().Trim()
                End If

                strHeaderTable = objLibMaestra.GetHeaderTableName("eClient")

                ' The company key from the event row is matched against RefCliente to get the
                ' trade name used in both the subject and the body.
                strSqlCmd = String.Format("select NombreComercial from {0} where NUM_DOC>0 and RefCliente = '{1}'", strHeaderTable, strEmpresa.Replace("'", "''"))
                dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

                If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                    strEmpresaNombre = dtbResults.Rows(0)("NombreComercial").ToString().Trim()
                End If

                ' With no company found, the subject is just "CANCELACIÓN " followed by nothing.
                strAsuntoCorreo = String.Format("CANCELACIÓN {0}", strEmpresaNombre.ToUpper())

                strHeaderTable = objLibMaestra.GetHeaderTableName("BANQ_Contactos")

                ' The batch always returns exactly one row. If the event has contacts, it prefers
                ' the one flagged Principal = 1 and falls back to any contact. If it has none, it
                ' returns a row of empty strings.
                strSqlCmd = String.Format("if exists(select NUM_DOC from <HEADERTABLE> where NUM_DOC>0 and IdEvento = <IDEVENTO>) begin {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("if exists(select NUM_DOC from <HEADERTABLE> where NUM_DOC>0 and IdEvento = <IDEVENTO> and Principal = 1) begin {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("select top 1 Nombre, TelefonoFijo, TelefonoMovil from <HEADERTABLE> where NUM_DOC>0 and IdEvento = <IDEVENTO> and Principal = 1 {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("end else begin {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("select top 1 Nombre, TelefonoFijo, TelefonoMovil from <HEADERTABLE> where NUM_DOC>0 and IdEvento = <IDEVENTO> {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("end {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("end else begin {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("select top 1 '' as Nombre,'' as TelefonoFijo,'' as TelefonoMovil {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("end {0}", vbCrLf)

                ' The placeholders are substituted only after the whole batch is built, so each of
                ' the several occurrences receives the same table name and event id.
                strSqlCmd = strSqlCmd.Replace("<HEADERTABLE>", strHeaderTable)
                strSqlCmd = strSqlCmd.Replace("<IDEVENTO>", IdEvento)

                dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

                If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                    strContacto = dtbResults.Rows(0)("Nombre").ToString().Trim()
                    strTelefonoFijo = dtbResults.Rows(0)("TelefonoFijo").ToString().Trim()
                    strTelefonoMovil = dtbResults.Rows(0)("TelefonoMovil").ToString().Trim()
                End If

                ' Sums the event's own Tarifa, the Total of its banquet, dish and equipment lines,
                ' and parking cars times price. Each term is wrapped in isnull, so missing rows
                ' add 0. Example: 1000 + 2500 + 0 + 300 + 10×50 = 4300.
                strSqlCmd = String.Format("select {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("isnull((select top 1 isnull(Tarifa,0) from <EVENTOS> where NUM_DOC>0 and NUM_DOC = <IDEVENTO>),0) + {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("isnull((select top 1 isnull(sum(Total),0) from <EVENTOBANQUETE> where NUM_DOC>0 and IdEvento = <IDEVENTO>),0) + {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("isnull((select top 1 isnull(sum(Total),0) from <EVENTOPLATILLO> where NUM_DOC>0 and IdEvento = <IDEVENTO>),0) + {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("isnull((select top 1 isnull(sum(Total),0) from <EVENTOEQUIPO> where NUM_DOC>0 and IdEvento = <IDEVENTO>),0) + {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("isnull((select top 1 isnull(NumeroAutos,0) * isnull(Precio,0) from <ESTACIONAMIENTO> where NUM_DOC>0 and IdEvento = <IDEVENTO>),0) {0}", vbCrLf)
                strSqlCmd = strSqlCmd + String.Format("as Total")

                ' Logical table names are resolved through CLS_MAESTRA before substitution.
                ' <IDEVENTO> is replaced last, in every subquery at once.
                strSqlCmd = strSqlCmd.Replace("<EVENTOS>", objLibMaestra.GetHeaderTableName("BANQ_EVENTOS"))
                strSqlCmd = strSqlCmd.Replace("<EVENTOBANQUETE>", objLibMaestra.GetHeaderTableName("BANQ_EventoBanquete"))
                strSqlCmd = strSqlCmd.Replace("<EVENTOPLATILLO>", objLibMaestra.GetHeaderTableName("BANQ_EventoPlatillo"))
                strSqlCmd = strSqlCmd.Replace("<EVENTOEQUIPO>", objLibMaestra.GetHeaderTableName("BANQ_EventoEquipo"))
                strSqlCmd = strSqlCmd.Replace("<ESTACIONAMIENTO>", objLibMaestra.GetHeaderTableName("BANQ_Estacionamiento"))
                strSqlCmd = strSqlCmd.Replace("<IDEVENTO>", IdEvento)

                dtbResults = ExecuteDatatable(strSqlCmd, SystemConnStr)

                ' The query always yields one row, so strTotal receives the computed sum as text.
                If dtbResults IsNot Nothing AndAlso dtbResults.Rows.Count > 0 Then
                    strTotal = dtbResults.Rows(0)("Total").ToString().Trim()
                End If

                strCuerpoCorreo = String.Empty
                ' Each body line becomes an HTML paragraph with a bold label followed by the
                ' value, and the body is flagged as HTML in the send call.
                strCuerpoCorreoFormato = "<p><strong>{0}</strong>{1}</p>" & vbCrLf

                ' Every text value is uppercased before it is inserted, so the names and reasons
                ' appear in capitals in the message.
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "EJECUTIVO(A).- ", strEjecutivoNombre.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "CONTACTO.- ", strContacto.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "EMPRESA.- ", strEmpresaNombre.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "TELÉFONO FIJO.- ", strTelefonoFijo.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "TELÉFONO MÓVIL.- ", strTelefonoMovil.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "FECHA DEL EVENTO.- ", strFechaEvento.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "MOTIVO DE LA CANCELACIÓN.- ", strMotivoCancelacion.ToUpper())
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "FECHA DE LA CANCELACIÓN.- ", strFechaCancelacion.ToUpper())
                ' The total text is parsed with CDbl and formatted as currency with two decimals
                ' for the current culture. For example, 4300 becomes "$4,300.00" under an en-US
                ' culture.
                strCuerpoCorreo = strCuerpoCorreo + String.Format(strCuerpoCorreoFormato, "INGRESOS Y CONSUMOS.- ", CDbl(strTotal).ToString("c2"))

                'This method sends an email, it uses the class CLS_Email to send emails.
                CLS_Email.SendEmailMessage(
                    drReader("SmtpServer"),
                    drReader("SmtpPort"),
                    drReader("SmtpLogin"),
                    drReader("SmtpPass"),
                    drReader("SmtpLogin"),
                    "Minetra Clientes",
                    lstEmailPara.ToArray(),
                    strAsuntoCorreo,
                    strCuerpoCorreo, True, True,
                    Nothing,
                    drReader("SmtpSSL"),
                    lstEmailCc.ToArray())
            End If
        Catch ex As Exception
            ' Failures in any query, conversion or the send itself are reported here. Nothing is
            ' retried, and the caller cannot tell whether the mail went out.
            MessageBox.Show(String.Format("EventosNETEnviarCorreoCancelacion: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Prefills the event's date and time header fields when the form was opened from a scheduler
    ''' appointment.
    ''' </summary>
    Public Shared Sub EventosNetLlenarCamposDefault(eBookForm As Object)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = "xEBC850010" Then
                    If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                        'Escribir la fecha y hora de inicio y fin del Evento desde la cita seleccionada.
                        Dim ValidTypes() As String = {"Appointment", "AppointmentInstance"}

                        ' The form's CustomObject is accepted only when its runtime type name is
                        ' "Appointment" or "AppointmentInstance". Any other object, or none,
                        ' leaves the fields untouched.
                        If eBookForm.CustomObject IsNot Nothing AndAlso ValidTypes.Contains(eBookForm.CustomObject.GetType().Name) Then
                            Dim objHeader As Object

                            objHeader = CType(eBookForm, Object).CustomObject

                            ' Start is written to both the event date field and the start time
                            ' field, and End to both the end date and end time fields. The header
                            ' fields receive the same DateTime values.
                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("FHAEVENTO", objHeader.Start)
                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("FHAFIN", objHeader.End)

                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("HRAINICIO", objHeader.Start)
                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("HRAFINAL", objHeader.End)
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors, such as a CustomObject without Start or End members, are shown as an
            ' informational message and not rethrown.
            MessageBox.Show(String.Format("EventosNetLlenarCamposDefault: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

End Class
