' Validation checks for a data-capture form. Each check returns True to let the capture continue
' or False to stop it, and reports problems through Spanish message boxes. The form and its field
' controls arrive as late-bound Object values, so members such as txtnumdoc, Editor, pnlencabezado
' and nombre_campo are resolved at run time. Two checks look for existing records with the same
' RFC or company name, two match an RFC against CLS_RegEx patterns, and one looks for a banquet
' booking clash. Except in the company-name check, table names are read from dbmaestra joined to
' dbconf_bloq, using the first qualifying row.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class xBook



    ''' <summary>
    ''' Warns when another supplier document already holds this RFC. The count query decides whether
    ''' any match exists, and the second query fetches a num_doc so an open document is not flagged
    ''' against itself. Example: one match with num_doc 15 while txtnumdoc shows 15 passes silently.
    ''' Two matches fall through to the Yes/No prompt, and so does one match while capturing a new
    ''' document, because iSelectText stays 0 and the query only returns num_doc values above 0. The
    ''' prompt's answer becomes the result. After an exception is reported the function ends without
    ''' Return, so it yields False.
    ''' </summary>
    Private Shared Function CapturaConMismoRFC(ByVal ClientForm As Object, ByVal RFC As String) As Boolean

        Dim iSelectText As Integer
        Dim sql = ""
        Dim iNumDoc As Integer
        Dim _resultado As Boolean = True
        Dim CurrentTable As String = ""
        Dim dt_Encabezado As New DataTable

        Try
            ' This is the header table of the active 'eSupplier' block. If no row qualifies,
            ' CurrentTable stays empty, the next query has no table name, and the resulting error
            ' lands in the Catch.
            sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eSupplier' and bloq.estatus = 'A' and bloq.fol_init > 0;"


            dt_Encabezado = DataAccess.SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
            If dt_Encabezado IsNot Nothing AndAlso dt_Encabezado.Rows.Count > 0 AndAlso dt_Encabezado.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                CurrentTable = dt_Encabezado.Rows(0)("TAB_ENC").ToString.Trim
            End If

            ' Quotes in the RFC are doubled for the SQL literal, and RFC<>'' keeps blank RFCs from
            ' counting as matches. ExecuteScalar's result is converted to Integer on assignment.
            sql = String.Format("select count (*) from {0} where NUM_DOC>0 and RFC='{1}' and RFC<>'';", CurrentTable, If(RFC, String.Empty).Replace("'", "''"))
            iNumDoc = DataAccess.SqlHelper.ExecuteScalar(sql, CONFIG.SystemConnectionString)

            If iNumDoc = 0 Then
                _resultado = True
            Else
                ' ExecuteScalar returns only the first row's num_doc, so it is compared to the open
                ' document only when it is the sole matching document.
                Dim iTotal As Integer = iNumDoc
                sql = String.Format("select num_doc from {0} where NUM_DOC>0 and RFC='{1}' and RFC<>'';", CurrentTable, If(RFC, String.Empty).Replace("'", "''"))
                iNumDoc = DataAccess.SqlHelper.ExecuteScalar(sql, CONFIG.SystemConnectionString)

                ' An empty num-doc box leaves iSelectText at 0, while non-numeric text makes
                ' Convert.ToInt32 throw into the Catch.
                If ClientForm.txtnumdoc.text.trim <> String.Empty Then
                    iSelectText = Convert.ToInt32(ClientForm.txtnumdoc.text.trim)
                End If
                If iTotal = 1 AndAlso iSelectText = iNumDoc Then
                    _resultado = True
                Else
                    _resultado = False
                End If
            End If


            If Not _resultado Then

                ' Answering Yes lets the user keep the duplicate RFC, and No stops the capture.
                If MsgBox(String.Format("Ya existe un Proveedor Registrado con el RFC {0}. ¿Desea continuar?", RFC), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(String.Format("CapturaConMismoRFC. Error : {0} ", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Checks the RFC editor against the hyphenated persona física pattern in CLS_RegEx. An empty
    ''' editor passes, so the field is optional here. An exception is shown and the function falls
    ''' off its end, returning False.
    ''' </summary>
    Private Shared Function PersonaFisica_RFCGuion(ByVal sender As Object) As Boolean

        Try

            If sender.Editor.text.trim <> String.Empty Then


                If Not CLS_RegEx.IsRFCValidPersonaFisica_Guion(sender.Editor.text.trim) Then
                    MsgBox("Debe escribir un RFC válido. Ejemplo: NTE-060406-5E9")
                    Return False
                End If

            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("Error en la función PersonaFisica_RFC: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Same flow as PersonaFisica_RFCGuion but with CLS_RegEx.IsRFCValid, whose sample message
    ''' shows the space-separated form. Empty text passes, and an exception yields False.
    ''' </summary>
    Private Shared Function General_RFC(ByVal sender As Object) As Boolean


        Try

            If sender.Editor.text.trim <> String.Empty Then


                If Not CLS_RegEx.IsRFCValid(sender.Editor.text.trim) Then
                    MsgBox("Debe escribir un RFC válido. Ejemplo: NTE 0604065E9")
                    Return False
                End If

            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("Error en la función General_RFC: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Blocks a banquet booking when the chosen salon already has an event on the same day whose
    ''' time range overlaps. Field names are not fixed: a configuration row read from the
    ''' BANQ_CONFIGGRAL block names the date, salon, start and end fields. Its BOOKEVENTOS value
    ''' gives the block key of the events book. Setup gaps let the booking through, including no
    ''' gConfig, no config table or row, or a field value not found. Any exception is reported and
    ''' also answered with True.
    ''' </summary>
    Private Shared Function Banquetes_Ocupacion(ByVal Book As Object, ByVal sender As Object) As Boolean

        Dim sSalon As String = ""
        Dim sFecha As String = ""
        Dim sHraInicial As String = ""
        Dim sHraFinal As String = ""
        Dim sql As String = ""
        Dim dt_Tabla As DataTable

        Try


            ' Without a connection the check is skipped with a warning, and the function still
            ' returns True.
            If gConfig IsNot Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'BANQ_CONFIGGRAL' and bloq.estatus = 'A' and bloq.fol_init > 0 and bloq.interno = 1;"
                dt_Tabla = DataAccess.SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)

                If dt_Tabla IsNot Nothing AndAlso dt_Tabla.Rows.Count > 0 AndAlso dt_Tabla.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then

                    sql = "select * from " & dt_Tabla.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0;"
                    Dim dt_Config As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                    If dt_Config IsNot Nothing AndAlso dt_Config.Rows.Count > 0 Then

                        ' Only the first configuration row is used.
                        Dim dr As DataRow = dt_Config.Rows(0)

                        If Book IsNot Nothing Then
                            ' Only header controls whose Tag is a string equal to one of the four
                            ' kinds are examined, and controls with a non-string Tag are skipped
                            ' before the string comparison.
                            For Each ctrl As Object In Book.pnlencabezado.controls
                                Dim ctlHora As Control
                                If Not CType(ctrl, Control).Tag Is Nothing Then
                                    If GetType(String).Equals(CType(ctrl, Control).Tag.GetType) Then
                                        If CType(ctrl, Control).Tag = "TEXTO" OrElse CType(ctrl, Control).Tag = "FECHA" OrElse CType(ctrl, Control).Tag = "CLAVE" OrElse CType(ctrl, Control).Tag = "NUMERO" Then

                                            ' Names are compared trimmed and upper-cased. Select
                                            ' Case takes the first matching Case, so if two
                                            ' configured field names coincide only the earlier
                                            ' value is filled. Each read sits in its own Try, so a
                                            ' control lacking DateTimePicker or Editor just leaves
                                            ' its value empty, which later skips the overlap
                                            ' check.
                                            Select Case ctrl.nombre_campo.trim.toupper
                                                Case dr("FHAEVENTFIELD").ToString.Trim.ToUpper
                                                    Try
                                                        ' This MM/dd/yyyy text is what SQL compares against
                                                        ' the floored event date.
                                                        sFecha = CType(ctrl.DateTimePicker, DateTimePicker).Value.ToString("MM/dd/yyyy")
                                                    Catch ex As Exception

                                                    End Try
                                                Case dr("cvesalonfield02").ToString.Trim.ToUpper
                                                    Try
                                                        sSalon = ctrl.Editor.Text.Trim
                                                    Catch ex As Exception

                                                    End Try
                                                Case dr("hrainicialfield").ToString.Trim.ToUpper
                                                    Try
                                                        ' One second is added so a booking ending exactly at
                                                        ' the new start does not clash. For a new 14:00
                                                        ' start the bound is 14:00:01, and an existing end
                                                        ' of 14:00 compares below it. An existing booking
                                                        ' starting exactly at the new end still matches,
                                                        ' because that test uses <=.
                                                        sHraInicial = DateAdd(DateInterval.Second, 1, CType(ctrl.datetimepicker, DateTimePicker).Value).ToString("HH:mm:ss")
                                                        ctlHora = CType(ctrl, Control)
                                                    Catch ex As Exception

                                                    End Try
                                                Case dr("hrafinalfield").ToString.Trim.ToUpper
                                                    Try
                                                        sHraFinal = CType(ctrl.datetimepicker, DateTimePicker).Value.ToString("HH:mm:ss")
                                                    Catch ex As Exception

                                                    End Try
                                            End Select

                                        End If
                                    End If
                                End If

                            Next

                        End If
                        ' The overlap query runs only when all four values were found.
                        If sFecha.Trim <> String.Empty AndAlso sSalon.Trim <> String.Empty AndAlso sHraInicial.Trim <> String.Empty AndAlso sHraFinal.Trim <> String.Empty Then

                            ' BOOKEVENTOS is concatenated unquoted as a block key to locate the
                            ' events table.
                            sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.cve_bloq = " & dr("BOOKEVENTOS") & " and bloq.estatus = 'A' and bloq.fol_init > 0;"


                            Dim dt_Evt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                            If dt_Evt IsNot Nothing AndAlso dt_Evt.Rows.Count > 0 AndAlso dt_Evt.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then

                                ' FLOOR on the float value drops the time so only the day is
                                ' compared with sFecha. Style 114 turns the hours into hh:mi:ss
                                ' text, compared as strings against the HH:mm:ss bounds. An
                                ' existing booking clashes if it starts no later than the new end
                                ' and ends no earlier than the new start. When editing, the open document's
                                ' own num_doc is excluded.
                                sql = "select * from " & dt_Evt.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 and " & dr("CVESALONFIELD02").ToString.Trim & " = '" & sSalon.Replace("'", "''") & "' and CAST(FLOOR(CAST(" & dr("FHAEVENTFIELD").ToString.Trim & " AS float)) AS datetime) = '" & sFecha & "' and " &
                                                                                      "(CONVERT(varchar(30), " & dr("HRAINICIALFIELD").ToString.Trim & ", 114) <= '" & sHraFinal & "' AND CONVERT(varchar(30), " & dr("HRAFINALFIELD").ToString.Trim &
                                                                                       ", 114) >= '" & sHraInicial & "')" & IIf(Book.txtnumdoc.text.trim <> String.Empty AndAlso IsNumeric(Book.txtnumdoc.text.trim) AndAlso CInt(Book.txtnumdoc.text.trim) > 0, " and num_doc <> " & Book.txtnumdoc.text.trim, "") & ";"

                                ' Any returned row counts as a clash.
                                Dim dt_Validacion As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sql, CONFIG.SystemConnectionString)
                                If dt_Validacion IsNot Nothing AndAlso dt_Validacion.Rows.Count > 0 Then

                                    MessageBox.Show("Existe un evento programado para esas fechas, favor de revisar los datos capturados.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' After the warning the salon editor is cleared so the user
                                    ' must choose again. Only TEXTO-tagged controls are checked in
                                    ' this pass.
                                    For Each ctrl As Object In Book.pnlencabezado.controls
                                        If Not CType(ctrl, Control).Tag Is Nothing Then
                                            If GetType(String).Equals(CType(ctrl, Control).Tag.GetType) Then
                                                If CType(ctrl, Control).Tag = "TEXTO" Then
                                                    If ctrl.nombre_campo.ToString.trim.toUpper = dr("cvesalonfield02").ToString.Trim.ToUpper Then
                                                        ctrl.Editor.Text = ""
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Next

                                    Return False
                                End If
                            End If

                        End If


                    End If
                Else

                End If


            Else
                MessageBox.Show("No recibí el objeto de conexión gConfig, favor de revisar", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return True
        Catch ex As Exception
            ' ex.TargetSite names the method where the exception arose. Returning True means an
            ' error never blocks the booking.
            MessageBox.Show("Error en la función Banquetes_Ocupacion(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try


    End Function

    ''' <summary>
    ''' Rejects a new company whose name already exists in dbenc21. The lookup only runs while
    ''' num-doc is empty or "0", so editing a saved record is never checked against itself. An
    ''' exception is reported and _resultado, still True, is returned.
    ''' </summary>
    Private Shared Function Aldevia_RazonSocial(ByVal ClientForm As Object, ByVal RazonSocialControl As Object) As Boolean
        Dim _resultado As Boolean = True

        Try

            If Not String.IsNullOrEmpty(RazonSocialControl.Editor.Text.Trim) Then
                If ClientForm.txtNumDoc.Text.Trim = "" Or ClientForm.txtNumDoc.Text.trim = "0" Then
                    Dim sNombreEmpresa As String = RazonSocialControl.Editor.Text

                    ' Quotes in the name are doubled for the literal. The query uses the untrimmed
                    ' editor text, while the emptiness test above uses the trimmed text.
                    Dim sSQL As String = String.Format("select num_doc from dbenc21 where empresa = '{0}'", sNombreEmpresa.Replace("'", "''"))
                    Dim dtEmpresa As DataTable = DataAccess.SqlHelper.ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)

                    ' Any returned row means the name is already registered, so the capture is
                    ' stopped.
                    If dtEmpresa IsNot Nothing AndAlso dtEmpresa.Rows.Count > 0 Then
                        MessageBox.Show("La empresa que está intentando registrar ya está dada de alta.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If

            Return _resultado

        Catch ex As Exception
            MessageBox.Show(String.Format("Aldevia_RazonSocial: {0}", ex.Message))
        End Try

        Return _resultado
    End Function






End Class
