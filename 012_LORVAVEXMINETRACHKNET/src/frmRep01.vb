' Builds plain-text license reports from the license database and shows them in txtRep, choosing
' the report by the button clicked and by isMasterLicense. BasicReport lists serials joined to
' their clients, with each serial's payments summed, and counts licenses by status, type and first
' use. SponsorReport puts a condensed BasicReport first, then groups serials by sponsor and writes
' a summary each time the sponsor name changes. RecentActReport calls getRecentActivity and
' TestConnection for each serial, reading each project's database for its latest activity and
' checking it against dayPeriod. All reports share the connection string, the command timeout and
' a fixed-width "|" column layout, so header, separator and row widths must be changed together;
' on an exception a report shows a message box and returns Nothing, leaving only the timestamp
' line on screen.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Public Class frmRep01

    ''' <summary>
    ''' Used as CommandTimeout, in seconds, on every command in this form; 9999 seconds is about 2.8
    ''' hours, so slow queries and remote project lookups are not cut short.
    ''' </summary>
    Private defaultTimeOut As Integer = 9999
    ''' <summary>
    ''' Read once when the form is created; each report opens its own SqlConnection with this
    ''' string.
    ''' </summary>
    Private sqlConnection As String = gCONFIG.CONN_STRING_LICENSE
    ''' <summary>
    ''' getRecentActivity compares it with a strict greater-than, so a last activity exactly 15 days
    ''' away still counts as recent; RecentActReport also prints it in its note line.
    ''' </summary>
    Private dayPeriod As Integer = 15 'Tiempo para evaluar si una licencia es reciente, 15 días

    ''' <summary>
    ''' Disposing closes the form and frees its controls, the same action the Escape key takes in
    ''' frmRep01_KeyDown.
    ''' </summary>
    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The first report runs synchronously on the UI thread, so the wait cursor stays until the
    ''' query and formatting finish.
    ''' </summary>
    Private Sub frmRep01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        frmLoad()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the same condensed report that btnRep3 (master) or btnRep1 (others) would produce, so
    ''' the form never opens empty.
    ''' </summary>
    Private Sub frmLoad()
        Dim rep As String

        ' Only the value 1 selects the sponsor report; any other value falls back to the basic
        ' report.
        If isMasterLicense = 1 Then
            rep = "*** Reporte solicitado el " & Now & vbCrLf & SponsorReport(0)
        Else
            rep = "*** Reporte solicitado el " & Now & vbCrLf & BasicReport(0)
        End If

        txtRep.Text = rep

    End Sub

    ''' <summary>
    ''' With detailed = 1 the result has a title, a column header, one row per serial and the
    ''' summary footer; with any other value it has only the footer, plus a title when
    ''' isMasterLicense is 0. The counters are filled in both modes.
    ''' </summary>
    Private Function BasicReport(ByVal detailed As Integer) As String
        Dim dt As New DataTable()
        Dim sql As String
        Dim i As Integer
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim rep As String = ""
        Dim repFooter As String
        Dim repRow As CLS_REPORT_ROW
        Dim counter As Integer = 0
        Dim countActive As Integer = 0
        Dim countSuspended As Integer = 0
        Dim countDemo As Integer = 0
        Dim countDef As Integer = 0
        Dim countFirstTime As Integer = 0
        Dim niceSep As String
        Dim lineSep As String

        ' Dash runs in lineSep match the pad widths used in the header and rows (19, 10, 10, 10,
        ' 16, 10, 8, 8, 6, 10, 14), so the "|" marks line up in a monospaced view.
        niceSep = "|" 'Caracter separador estético
        lineSep = niceSep & "-------------------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------------" & niceSep & _
                            "----------" & niceSep & _
                            "--------" & niceSep & _
                            "--------" & niceSep & _
                            "------" & niceSep & _
                            "----------" & niceSep & _
                            "--------------" & niceSep & vbCrLf

        Try
            If isMasterLicense = 1 Then
                ' Master sees every serial; the correlated subquery sums each serial's dtPAYMENTS
                ' rows into suma1, which comes back NULL when the serial has no payments. Rows are
                ' in creation-date order.
                sql = "SELECT *,(SELECT SUM(AMOUNT) AS suma FROM dtPAYMENTS AS c WHERE (SERIAL_ID = a.ID)) AS suma1 FROM dtSERIALES a, dtCLIENTES b where a.id_cliente=b.id order by a.fha_alta"
            Else
                ' Non-master users see only serials whose client has cve_padre equal to
                ' gClient.Id, passed as the @cvePadre parameter rather than concatenated into the
                ' text.
                sql = "SELECT *,(SELECT SUM(AMOUNT) AS suma FROM dtPAYMENTS AS c WHERE (SERIAL_ID = a.ID)) AS suma1 FROM dtSERIALES a, dtCLIENTES b where a.id_cliente=b.id and b.cve_padre=@cvePadre order by a.fha_alta"
            End If

            conn = New SqlConnection(sqlConnection)
            conn.Open()
            cmd = New SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = defaultTimeOut
            cmd.CommandText = sql
            If isMasterLicense <> 1 Then
                cmd.Parameters.AddWithValue("@cvePadre", gClient.Id)
            End If

            da = New SqlDataAdapter(cmd)
            da.Fill(dt)

            If detailed = 1 Then
                rep = "Reporte detallado de Licencias" & vbCrLf
                rep &= lineSep
                rep &= niceSep & "Licencia".PadRight(19) & _
                       niceSep & "Cliente".PadRight(10) & _
                       niceSep & "Fha. Alta".PadRight(10) & _
                       niceSep & "Estatus".PadRight(10) & _
                       niceSep & "Tipo Lic".PadRight(16) & _
                       niceSep & "Fha. Exp.".PadRight(10) & _
                       niceSep & "Max Proy".PadRight(8) & _
                       niceSep & "Max Usua".PadRight(8) & _
                       niceSep & "Usado?".PadRight(6) & _
                       niceSep & "Ult. Conex".PadRight(10) & _
                       niceSep & "Importe pagado" & niceSep & vbCrLf
                rep &= lineSep
            Else
                ' With a master license and condensed mode no title is written, so when
                ' SponsorReport embeds this output right after its own title, no second title
                ' appears.
                If isMasterLicense = 0 Then
                    rep = "Reporte condensado de Licencias" & vbCrLf
                End If
            End If

            ' One-based loop with i - 1 indexing; with zero rows the body never runs and the
            ' footer reports zeros.
            For i = 1 To dt.Rows.Count

                ' CLS_REPORT_ROW is built from the joined row and supplies the formatted fields
                ' and the code values used by the counters below.
                repRow = New CLS_REPORT_ROW(dt.Rows(i - 1))

                ' Status "0" counts as enabled and "1" as suspended; any other status adds only to
                ' the total, so enabled plus suspended can be below it.
                If repRow.numStatus = "0" Then
                    countActive += 1
                End If
                If repRow.numStatus = "1" Then
                    countSuspended += 1
                End If
                ' Type "0" counts as demo and "1" as definitive; other types again count only in
                ' the total.
                If repRow.numType = "0" Then
                    countDemo += 1
                End If
                If repRow.numType = "1" Then
                    countDef += 1
                End If
                ' firstTime "NO" is tallied as never used; RecentActReport uses the value "SI" to
                ' decide whether to look up projects.
                If repRow.firstTime = "NO" Then
                    countFirstTime += 1
                End If
                counter += 1

                If detailed = 1 Then
                    With repRow
                        ' The serial is not padded, so the layout assumes it fills the
                        ' 19-character column; PadRight and PadLeft never truncate, so a longer
                        ' value shifts every column after it. The amount is right-aligned to 14.
                        rep &= niceSep & .serial & _
                               niceSep & .client.PadRight(10) & _
                               niceSep & .createDate.PadRight(10) & _
                               niceSep & .status.PadRight(10) & _
                               niceSep & .LicType.PadRight(16) & _
                               niceSep & .expiryDate.PadRight(10) & _
                               niceSep & .maxProjects.PadRight(8) & _
                               niceSep & .maxUsers.PadRight(8) & _
                               niceSep & .firstTime.PadRight(6) & _
                               niceSep & .lastConnDate.PadRight(10) & _
                               niceSep & .amount.PadLeft(14) & _
                               niceSep & vbCrLf
                    End With
                End If
            Next

            If detailed = 1 Then
                rep &= lineSep
            End If

            ' The footer is built in both modes; its numbers come from the counters filled in the
            ' loop above.
            repFooter = "Resumen general: " & vbCrLf
            repFooter &= "Licencias Totales: " & counter & vbCrLf
            repFooter &= "Licencias Habilitadas: " & countActive & vbCrLf
            repFooter &= "Licencias Suspendidas: " & countSuspended & vbCrLf
            repFooter &= "Licencias Demo: " & countDemo & vbCrLf
            repFooter &= "Licencias Definitivas: " & countDef & vbCrLf
            repFooter &= "Licencias que nunca se han usado: " & countFirstTime & vbCrLf

            Return rep & repFooter
        Catch ex As Exception
            ' The message box blocks until dismissed, then Nothing is returned; concatenated with
            ' & by the callers it adds no text.
            System.Windows.Forms.MessageBox.Show("Error en la función BasicReport: " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Keeps txtRep 100 px narrower and 120 px shorter than Panel1, right-aligns the exit button to
    ''' the text box's right edge, and lays the visible report buttons out left to right with 5 px
    ''' gaps.
    ''' </summary>
    Private Sub frmRep01_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Dim size As New Size

        With size
            .Width = Panel1.Size.Width - 100
            .Height = Panel1.Size.Height - 120
        End With

        txtRep.Size = size

        btnsalir.Left = txtRep.Left + txtRep.Width - btnsalir.Width

        ' Master users get the sponsor buttons 3 and 4 while 1 and 2 are hidden; other users get
        ' the reverse. Buttons 5 and 6 (recent activity) are placed after whichever pair is shown.
        If isMasterLicense = 1 Then
            btnRep1.Visible = False
            btnRep2.Visible = False

            btnRep3.Left = txtRep.Left
            btnRep4.Left = btnRep3.Left + btnRep3.Size.Width + 5
            btnRep5.Left = btnRep4.Left + btnRep4.Size.Width + 5
            btnRep6.Left = btnRep5.Left + btnRep5.Size.Width + 5
        Else
            btnRep3.Visible = False
            btnRep4.Visible = False

            btnRep1.Left = txtRep.Left
            btnRep2.Left = btnRep1.Left + btnRep1.Size.Width + 5
            btnRep5.Left = btnRep2.Left + btnRep2.Size.Width + 5
            btnRep6.Left = btnRep5.Left + btnRep5.Size.Width + 5
        End If


    End Sub

    ''' <summary>
    ''' Condensed basic report: summary counts only.
    ''' </summary>
    Private Sub btnRep1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep1.Click
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & BasicReport(0)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Detailed basic report: one row per serial plus the summary.
    ''' </summary>
    Private Sub btnRep2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep2.Click
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & BasicReport(1)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Starts with a title and a condensed BasicReport for overall totals, then lists serials by
    ''' sponsor. Because the query is an inner join through b.cve_padre = c.id, a serial whose
    ''' client has no matching sponsor row is left out of the sponsor sections but still counted in
    ''' the totals at the top.
    ''' </summary>
    Private Function SponsorReport(ByVal detailed As Integer) As String

        Dim sql As String
        Dim rep As String
        Dim i As Integer
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim repRow As CLS_REPORT_ROW
        Dim dt As New DataTable
        Dim dtTemp As New DataTable
        Dim bSponsor As String
        Dim counterActive As Integer = 0
        Dim counterSuspended As Integer = 0
        Dim counterDemo As Integer = 0
        Dim counterDef As Integer = 0
        Dim counterFirstTime As Integer = 0
        Dim counterTotal As Integer = 0
        Dim niceSep As String
        Dim lineSep As String
        Dim headerSep As String

        niceSep = "|" 'Caracter separador estético
        lineSep = niceSep & "-------------------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------------" & niceSep & _
                            "----------" & niceSep & _
                            "--------" & niceSep & _
                            "--------" & niceSep & _
                            "------" & niceSep & _
                            "----------" & niceSep & _
                            "--------------" & niceSep & vbCrLf

        ' Built once and written again under each sponsor heading in detailed mode; it must match
        ' the widths of lineSep and of the row format below.
        headerSep = niceSep & "Licencia".PadRight(19) & _
                               niceSep & "Cliente".PadRight(10) & _
                               niceSep & "Fha. Alta".PadRight(10) & _
                               niceSep & "Estatus".PadRight(10) & _
                               niceSep & "Tipo Lic".PadRight(16) & _
                               niceSep & "Fha. Exp.".PadRight(10) & _
                               niceSep & "Max Proy".PadRight(8) & _
                               niceSep & "Max Usua".PadRight(8) & _
                               niceSep & "Usado?".PadRight(6) & _
                               niceSep & "Ult. Conex".PadRight(10) & _
                               niceSep & "Importe pagado" & niceSep & vbCrLf


        Try

            If detailed = 1 Then
                rep = "Reporte detallado de Licencias por Patrocinador" & vbCrLf
            Else
                rep = "Reporte condensado de Licencias por patrocinador" & vbCrLf
            End If

            ' BasicReport returns Nothing on failure, which adds nothing here, so the sponsor
            ' sections still follow.
            rep &= BasicReport(0) & vbCrLf

            ' dtCLIENTES appears twice (b = the serial's client, c = its sponsor), so columns are
            ' listed with aliases to keep names unique; SponsorName comes from c.NOMBRE. ORDER BY
            ' c.NOMBRE keeps each sponsor's rows together, which the group-break loop below
            ' depends on.
            sql = "SELECT c.NOMBRE as SponsorName, a.ID, a.SERIAL, a.ID_CLIENTE, a.FHA_ALTA, a.FHA_CADUCIDAD, a.MAX_PROYECTOS, a.MAX_USUARIOS, a.ESTATUS, a.FHA_VERIFICACION, a.TYPE, a.ID_LIC, " & _
             "a.INICIAL, a.COD_SEG, a.EMAIL, a.PREG_SEC, a.RESP_SEC, a.ES_BIBLIOTECA, " & _
             "a.NOMBRE_BIB, a.COMENTARIO, b.ID AS Expr1, b.CVE_CLIENTE, " & _
             "b.NOMBRE AS nombre, b.DIRECCION, b.CORREO, b.PASSWORD, b.COMO, b.FHA_ALTA AS Expr2, " & _
             "b.CVE_PADRE, b.TIPO_CLIENTE, b.TELEFONO, c.ID AS Expr3, c.CVE_CLIENTE AS Expr4, c.NOMBRE AS Expr5, " & _
             "c.DIRECCION AS Expr6, c.CORREO AS Expr7, c.PASSWORD AS Expr8, c.COMO AS Expr9, c.FHA_ALTA AS Expr10, " & _
             "c.CVE_PADRE AS Expr11, c.TIPO_CLIENTE AS Expr12, c.TELEFONO AS Expr13, " & _
             "(SELECT SUM(AMOUNT) AS suma FROM dtPAYMENTS AS d WHERE (SERIAL_ID = a.ID)) AS suma1 " & _
             "FROM dtSERIALES a,  " & _
             "dtCLIENTES  b,  dtCLIENTES c  " & _
             "where a.id_cliente=b.id and b.cve_padre=c.id ORDER BY c.NOMBRE"

            Console.WriteLine(sql)

            conn = New SqlConnection(sqlConnection)
            conn.Open()
            cmd = New SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = defaultTimeOut
            cmd.CommandText = sql

            da = New SqlDataAdapter(cmd)
            da.Fill(dtTemp)

            ' With no sponsor rows the result is only the title and the overall summary.
            If dtTemp.Rows.Count = 0 Then
                Return rep
            End If


            counterActive = 0
            counterSuspended = 0
            counterDemo = 0
            counterDef = 0
            counterFirstTime = 0
            counterTotal = 0

            ' Starting value that does not match the first sponsor name, so the first row opens a
            ' group; the i <> 1 check then keeps a summary from being written for this starting
            ' value.
            bSponsor = "???"

            For i = 1 To dtTemp.Rows.Count
                ' Group break on the trimmed sponsor name. Example: rows for A, A, B write A's
                ' summary with a total of 2 when row 3 is reached, reset the counters and open B's
                ' group.
                If bSponsor <> dtTemp.Rows(i - 1).Item("SponsorName").ToString.Trim Then 'Reinicia contadores al cambio de patrocinador
                    If i <> 1 Then
                        If detailed = 1 Then
                            rep &= lineSep
                        End If
                        If detailed = 0 Then
                            rep &= vbCrLf
                        End If
                        rep &= "Resumen " & bSponsor & ":" & vbCrLf
                        rep &= "Licencias Totales: " & counterTotal & vbCrLf
                        rep &= "Licencias Habilitadas: " & counterActive & vbCrLf
                        rep &= "Licencias Suspendidas: " & counterSuspended & vbCrLf
                        rep &= "Licencias Demo: " & counterDemo & vbCrLf
                        rep &= "Licencias Definitivas: " & counterDef & vbCrLf
                        rep &= "Licencias que nunca se han usado: " & counterFirstTime & vbCrLf
                    End If
                    counterActive = 0
                    counterSuspended = 0
                    counterDemo = 0
                    counterDef = 0
                    counterFirstTime = 0
                    counterTotal = 0

                    bSponsor = dtTemp.Rows(i - 1).Item("SponsorName").ToString.Trim

                    ' In detailed mode each group gets its own heading, separator and column
                    ' header before its rows.
                    If detailed = 1 Then
                        rep &= vbCrLf & "Patrocinador " & bSponsor & ": " & vbCrLf
                        rep &= lineSep
                        rep &= headerSep
                        rep &= lineSep
                    End If
                End If

                ' Counting follows the same code values as BasicReport, but per sponsor rather
                ' than overall.
                repRow = New CLS_REPORT_ROW(dtTemp.Rows(i - 1))

                If repRow.numStatus = "0" Then
                    counterActive += 1
                End If
                If repRow.numStatus = "1" Then
                    counterSuspended += 1
                End If
                If repRow.numType = "0" Then
                    counterDemo += 1
                End If
                If repRow.numType = "1" Then
                    counterDef += 1
                End If
                If repRow.firstTime = "NO" Then
                    counterFirstTime += 1
                End If
                counterTotal += 1

                With repRow
                    If detailed = 1 Then
                        rep &= niceSep & .serial & _
                               niceSep & .client.PadRight(10) & _
                               niceSep & .createDate.PadRight(10) & _
                               niceSep & .status.PadRight(10) & _
                               niceSep & .LicType.PadRight(16) & _
                               niceSep & .expiryDate.PadRight(10) & _
                               niceSep & .maxProjects.PadRight(8) & _
                               niceSep & .maxUsers.PadRight(8) & _
                               niceSep & .firstTime.PadRight(6) & _
                               niceSep & .lastConnDate.PadRight(10) & _
                               niceSep & .amount.PadLeft(14) & _
                               niceSep & vbCrLf
                    End If
                End With
            Next


            ' The loop writes a summary only when the sponsor changes, so the last group's summary
            ' is written here after the loop.
            If detailed = 1 Then
                rep &= lineSep
            End If
            If detailed = 0 Then
                rep &= vbCrLf
            End If
            rep &= "Resumen " & bSponsor & ":" & vbCrLf
            rep &= "Licencias Totales: " & counterTotal & vbCrLf
            rep &= "Licencias Habilitadas: " & counterActive & vbCrLf
            rep &= "Licencias Suspendidas: " & counterSuspended & vbCrLf
            rep &= "Licencias Demo: " & counterDemo & vbCrLf
            rep &= "Licencias Definitivas: " & counterDef & vbCrLf
            rep &= "Licencias que nunca se han usado: " & counterFirstTime & vbCrLf


            Return rep
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función SponsorReport: " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

    Private Sub btnRep4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep4.Click
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & SponsorReport(1)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnRep3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep3.Click
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & SponsorReport(0)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists each serial with a line classifying its recent activity; in detailed mode it adds one
    ''' line per project from getRecentActivity. Its layout has nine columns, leaving out the used
    ''' and last-connection columns, so its lineSep is narrower than the other reports'.
    ''' </summary>
    Private Function RecentActReport(ByVal detailed As Integer) As String
        Dim dt As New DataTable()
        Dim sql As String
        Dim i As Integer
        Dim conn As SqlConnection
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim repRow As CLS_REPORT_ROW
        Dim rep, repFooter, lineSep As String
        Dim counter As Integer = 0
        Dim counterNoAccess As Integer = 0
        Dim counterNoToConnect As Integer = 0
        Dim counterNoLicActivity As Integer = 0
        Dim counterLicActivity As Integer = 0
        Dim reportItemLen As Integer
        Dim actStr As String
        Dim deepActivity() As String
        Dim j As Integer
        Dim s As String = ""
        Dim licenseStatus As Integer = 0
        Dim niceSep As String

        niceSep = "|" 'Pequeño separador, solamente para hacer bonito el reporte

        lineSep = niceSep & "-------------------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------" & niceSep & _
                            "----------------" & niceSep & _
                            "----------" & niceSep & _
                            "--------" & niceSep & _
                            "--------" & niceSep & _
                            "--------------" & niceSep & vbCrLf


        ' lineSep here is 117 characters: 105 dashes, 10 "|" marks and CRLF. Activity lines are
        ' padded to 117 - 9 = 108 before their closing "|"; the text inside starts with a tab.
        reportItemLen = lineSep.Length

        Try

            ' Same serial queries as BasicReport: all serials for master, only those with
            ' cve_padre = gClient.Id otherwise.
            If isMasterLicense = 1 Then
                sql = "SELECT *,(SELECT SUM(AMOUNT) AS suma FROM dtPAYMENTS AS c WHERE (SERIAL_ID = a.ID)) as suma1 FROM dtSERIALES a, dtCLIENTES b where a.id_cliente=b.id  order by a.fha_alta"
            Else
                sql = "SELECT *,(SELECT SUM(AMOUNT) AS suma FROM dtPAYMENTS AS c WHERE (SERIAL_ID = a.ID)) as suma1 FROM dtSERIALES a, dtCLIENTES b where a.id_cliente=b.id  and b.cve_padre=@cvePadre order by a.fha_alta"
            End If

            conn = New SqlConnection(sqlConnection)
            conn.Open()
            cmd = New SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = defaultTimeOut
            cmd.CommandText = sql
            If isMasterLicense <> 1 Then
                cmd.Parameters.AddWithValue("@cvePadre", gClient.Id)
            End If

            da = New SqlDataAdapter(cmd)
            da.Fill(dt)

            ' The note shows dayPeriod so the reader knows the window used for "recent".
            rep = "*** Nota: Actividad reciente es aquella realizada en los ultimos " & _
                  dayPeriod & " dias" & vbCrLf

            If detailed = 1 Then
                rep &= "Reporte detallado de Licencias con Actividad Reciente" & vbCrLf
            Else
                rep &= "Reporte condensado de Licencias con Actividad Reciente" & vbCrLf
            End If

            rep &= lineSep

            rep &= niceSep & "Licencia".PadRight(19) & _
                   niceSep & "Cliente".PadRight(10) & _
                   niceSep & "Fha. Alta".PadRight(10) & _
                   niceSep & "Estatus".PadRight(10) & _
                   niceSep & "Tipo Lic".PadRight(16) & _
                   niceSep & "Fha. Exp.".PadRight(10) & _
                   niceSep & "Max Proy".PadRight(8) & _
                   niceSep & "Max Usua".PadRight(8) & _
                   niceSep & "Importe pagado" & niceSep & vbCrLf


            For i = 1 To dt.Rows.Count

                repRow = New CLS_REPORT_ROW(dt.Rows(i - 1))

                ' Only rows with firstTime "SI" get a project lookup; any other value is treated
                ' as never active (status 1) without querying. getRecentActivity resets
                ' licenseStatus itself, so a value from the previous row does not carry over.
                If repRow.firstTime = "SI" Then
                    ' Reuses the report's open connection for the dtCONFIGURACIONES lookup; each
                    ' project's own database is opened separately inside TestConnection.
                    actStr = getRecentActivity(repRow.id, conn, licenseStatus)
                Else
                    licenseStatus = 1
                    actStr = "No tiene proyectos dados de alta"
                End If

                ' Codes from getRecentActivity: 0 no activity data could be read, 1 never used, 2
                ' used but not within dayPeriod, 3 used within dayPeriod. Each license adds to
                ' exactly one of these counters.
                Select Case licenseStatus
                    Case 0
                        s = "No hay acceso a la informacion de actividad"
                        counterNoAccess += 1
                    Case 1
                        s = "Nunca ha tenido actividad"
                        counterNoToConnect += 1
                    Case 2
                        s = "No tiene actividad reciente"
                        counterNoLicActivity += 1
                    Case 3
                        s = "Tiene actividad reciente"
                        counterLicActivity += 1
                End Select

                counter += 1 'Contador de licencias

                With repRow
                    rep &= lineSep
                    rep &= niceSep & .serial & _
                           niceSep & .client.PadRight(10) & _
                           niceSep & .createDate.PadRight(10) & _
                           niceSep & .status.PadRight(10) & _
                           niceSep & .LicType.PadRight(16) & _
                           niceSep & .expiryDate.PadRight(10) & _
                           niceSep & .maxProjects.PadRight(8) & _
                           niceSep & .maxUsers.PadRight(8) & _
                           niceSep & .amount.PadLeft(14) & _
                           niceSep & vbCrLf
                    rep &= lineSep
                    ' The classification line is written in both modes; only the per-project lines
                    ' below depend on detailed.
                    rep &= (niceSep & vbTab & "Actividad Reciente: " & s).PadRight(reportItemLen - 9) & _
                           niceSep & vbCrLf
                    If detailed = 1 Then
                        ' getRecentActivity joins its project entries with "|", so splitting on it
                        ' gives one line per project; a single message such as an error text gives
                        ' a single line.
                        deepActivity = actStr.Split("|"c)
                        For j = 1 To deepActivity.Length
                            Dim t As String
                            t = niceSep & vbTab & deepActivity(j - 1)
                            rep &= t.PadRight(reportItemLen - 9) & _
                                   niceSep & vbCrLf
                        Next

                    End If
                End With
            Next

            ' Closes the table before the footer.
            rep &= lineSep

            repFooter = "Resumen:" & vbCrLf
            repFooter &= "Licencias totales en este reporte: " & counter & vbCrLf
            repFooter &= "Licencias sin acceso a informacion de actividad: " & counterNoAccess & vbCrLf
            repFooter &= "Licencias que nunca han sido utilizadas: " & counterNoToConnect & vbCrLf
            repFooter &= "Licencias sin actividad reciente: " & counterNoLicActivity & vbCrLf
            repFooter &= "Licencias con actividad reciente: " & counterLicActivity & vbCrLf

            Return rep & repFooter
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función RecentActReport: " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The waiting message and DoEvents let the text box repaint before the long, blocking activity
    ''' report starts.
    ''' </summary>
    Private Sub btnRep5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep5.Click
        txtRep.Text = "Espere un momento por favor..." & vbCrLf
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & RecentActReport(0)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns a "|"-separated line per project and sets licenseStatus through ByRef. The status
    ''' starts at 0 and is only raised by lower-priority results: never used lifts it to at least 1,
    ''' an old date to at least 2, and any recent date sets 3, which nothing later lowers. Example:
    ''' projects returning -1, -2 and a 20-day-old date go 0, 0, 1, 2, ending as "no recent
    ''' activity".
    ''' </summary>
    Private Function getRecentActivity(ByVal serialId As String, ByVal conn As SqlConnection, ByRef licenseStatus As Integer) As String
        Dim cmd As SqlCommand
        Dim dt As New DataTable()
        Dim sql As String
        Dim i As Integer
        Dim da As SqlDataAdapter
        Dim s As String = ""
        Dim lastDate As Date
        Dim sta As Integer

        licenseStatus = 0

        Try
            ' Each dtCONFIGURACIONES row for the serial carries the project name and the server,
            ' user, password and database that TestConnection uses.
            sql = "SELECT * FROM dtCONFIGURACIONES a where a.id_serial=@idSerial order by a.fha_alta;"

            cmd = New SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = defaultTimeOut
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@idSerial", serialId)

            da = New SqlDataAdapter(cmd)
            da.Fill(dt)

            ' No projects gives status 1, the same outcome RecentActReport assigns when firstTime
            ' is not "SI".
            If dt.Rows.Count = 0 Then
                licenseStatus = 1
                Return "No tiene proyectos dados de alta"
            End If

            For i = 1 To dt.Rows.Count
                s &= "Proyecto " & dt.Rows(i - 1).Item("nombreconfig").ToString.Trim & ":"
                ' lastDate is meaningful only when the result is 0; other results leave it as it
                ' was.
                sta = TestConnection(dt.Rows(i - 1), lastDate)
                Select Case sta
                    Case 0
                        s &= " Ultima fecha " & lastDate
                        ' DateDiff by day counts day boundaries crossed, and Math.Abs makes a
                        ' future date count the same way. Example: a last activity 20 days ago
                        ' gives 20 > 15, so status 2 unless a recent project already set 3.
                        If Math.Abs(DateDiff(DateInterval.Day, lastDate, Date.Now)) > System.Convert.ToInt32(dayPeriod) Then
                            If licenseStatus < 2 Then licenseStatus = 2 'Tiene actividad pero no reciente 
                        Else
                            licenseStatus = 3 'Tiene actividad reciente 
                        End If

                    ' Connection failures (-1) and unreadable dates (-3) leave licenseStatus
                    ' unchanged, so a license whose projects all fail this way stays at 0.
                    Case -1
                        s &= " Falla Conexion"
                    Case -2
                        s &= " Nunca se ha usado"
                        If licenseStatus < 1 Then licenseStatus = 1 'Nunca ha tenido actividad
                    Case -3
                        s &= " No hay informacion"
                End Select
                ' The separator goes between entries only, so splitting in RecentActReport yields
                ' no empty trailing line.
                If i <> dt.Rows.Count Then s &= "|"

            Next

            Return s
        Catch ex As Exception
            ' The message box appears for each failing serial, and the returned text becomes that
            ' serial's activity detail while licenseStatus keeps whatever value it had reached.
            System.Windows.Forms.MessageBox.Show("Error en la función getRecentActivity: " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return "Error interno en la función getRecentActivity: " & ex.Message
        End Try

    End Function


    ''' <summary>
    ''' Opens the project database described by the row and reads the newest field04 value from
    ''' dbCAT_SEC. Returns 0 with lastDate set, -1 when the connection cannot be opened, -2 when the
    ''' table has no rows, and -3 when the query or the date parse fails.
    ''' </summary>
    Private Function TestConnection(ByVal row As DataRow, ByRef lastDate As Date) As Integer
        Dim conn As New SqlConnection()
        Dim stConfig, sql As String
        Dim cmd As SqlCommand
        Dim dt As New DataTable()
        Dim da As SqlDataAdapter
        Dim dateStr As String

        ' The connection string is assembled from the row's trimmed SERV_PASS, USR_PASS, PASS_PASS
        ' and BDPASS fields using SQL Server login keywords.
        stConfig = "server=" & row.Item("SERV_PASS").ToString.Trim & _
               ";uid=" & row.Item("USR_PASS").ToString.Trim & _
               ";pwd=" & row.Item("PASS_PASS").ToString.Trim & _
               ";database=" & row.Item("BDPASS").ToString.Trim

        conn.ConnectionString = stConfig


        Try
            ' Opening is tried apart from the query so that a connection failure can be told apart
            ' (-1) from a query or parse failure (-3).
            conn.Open()
        Catch ex As Exception
            Return -1 'No se pudo conectar
        End Try

        Try
            ' Sorting field04 descending as text finds the newest entry only because the values
            ' use the fixed-width yyyyMMddHHmmss form parsed below, whose text order matches time
            ' order.
            sql = "select top 1 field04 from dbCAT_SEC order by field04 desc;"

            cmd = New SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = defaultTimeOut
            cmd.CommandText = sql

            da = New SqlDataAdapter(cmd)
            da.Fill(dt)

            If dt.Rows.Count = 0 Then
                Return -2 'No hay registros en la bitacora de secciones
            End If

            dateStr = dt.Rows(0).Item("FIELD04").ToString.Trim

            ' ParseExact accepts only exactly fourteen digits in that pattern; anything else
            ' throws and the method returns -3.
            lastDate = Date.ParseExact(dateStr, "yyyyMMddHHmmss", System.Globalization.CultureInfo.CurrentCulture)

            Return 0 'Todo funcionó bien y obtuvo la ultima fecha de actividad

        Catch ex As Exception
            Return -3 'No se pudo obtener la fecha
        Finally
            ' Runs for every return after a successful Open, including 0 and -2, so each project
            ' connection is closed.
            conn.Close()
        End Try


    End Function

    ''' <summary>
    ''' Detailed activity report, with the same repaint step as btnRep5 before the blocking work.
    ''' </summary>
    Private Sub btnRep6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRep6.Click
        txtRep.Text = "Espere un momento por favor..." & vbCrLf
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim rep As String = "*** Reporte solicitado el " & Now & vbCrLf & RecentActReport(1)
        txtRep.Text = rep
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtRep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRep.TextChanged

    End Sub


    Private Sub frmRep01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress


    End Sub

    ''' <summary>
    ''' Escape closes the form the same way as the exit handler.
    ''' </summary>
    Private Sub frmRep01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If

    End Sub

End Class
