' Saves a captured accounting voucher from the header grid of this control to the database. Each
' SaveInfo overload follows the same path. It rejects an empty or unbalanced capture, then reads
' the process month, year and voucher date from the header editors. It checks that date against
' the loaded process period and any folio already assigned, and may move the rows to a later
' period. It then obtains or reuses a group folio, stamps and trims the rows, and persists them
' with BookDataset.Update. Finally it deletes the temporary ePoliza rows and, when a
' cheque/transfer session is open, marks its linked record. The overloads share control state:
' GrupoValue, MesProceso, AnioProceso, IdCaptura and SessionId_ChequesTransferencias.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.General
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

#Region "Class level declaration"

#End Region

    ''' <summary>
    ''' Returns True after a successful save, and False when a check fails or the user declines. The
    ''' future-year and folio-period checks use Exit Function, which also yields the Boolean default
    ''' False. After an exception it shows the message and returns False as well.
    ''' </summary>
    Public Function SaveInfo() As Boolean
        ' Stays 0 unless a period-change branch draws a folio; a 0 here later means a folio must
        ' still be drawn for the system period.
        Dim NumGrupo As Integer = 0

        Try
            '---------------------------------------------------------------
            '
            'Pasos
            'Grabar los archivos en el ADAP
            'Borrar los archivos temporalmente grabados en el control de DETAIL
            '---------------------------------------------------------------
            '' -------------------------------------------------------
            '' Actualizar la valor en la tabla 
            '' -------------------------------------------------------

            Dim rowsCapturados() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            ' The Select with an empty filter and sort and CurrentRows returns added, modified and
            ' unchanged rows but not deleted ones, so a grid whose lines were all deleted counts
            ' as empty.
            If rowsCapturados.Length = 0 Then
                MessageBox.Show("No ha capturado ninguna partida, favor de verificar", "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Balance is checked before any period logic, so an unbalanced voucher never reaches
            ' the folio request.
            If Not validCargosAbonos() Then
                MessageBox.Show(String.Format("La póliza está descuadrada, debe cuadrar en la sección de RESUMEN: el campo de CARGOS y el de CRÉDITOS.{0}(Campo: {1} y Campo: {2})", vbCrLf, fieldCargos, fieldAbonos), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return FALSE
            End If

            ''Declarar las varuables que almacenaran la Fecha de Poliza, Mes y AnioProceso....
            Dim strMesProceso As String = ""
            Dim strAnioProceso As String = ""
            ' Nothing for a DateTime is DateTime.MinValue, year 1; if no editor named FechaPoliza
            ' is found the date stays at year 1.
            Dim dtFechaPol As DateTime = Nothing

            ''Codigo para obtener los valores de esos controles..
            Dim sql As String
            Dim x As Object
            Dim ctrl As CTRL_BASE
            ' Every control in the header scroll area is cast to CTRL_BASE; a control of any other
            ' type there raises InvalidCastException, which the Catch below reports.
            For Each x In Me.HeaderXtraScrollableControl.Controls
                ctrl = CType(x, CTRL_BASE)
                If ctrl.Name = "MesProceso" Then
                    strMesProceso = ctrl.Editor.Text
                End If
                If ctrl.Name = "AnioProceso" Then
                    strAnioProceso = ctrl.Editor.Text
                End If
                If ctrl.Name = "FechaPoliza" Then
                    ' The editor text is converted to DateTime implicitly under the current
                    ' culture; empty or unparsable text raises an exception handled by the Catch.
                    dtFechaPol = ctrl.Editor.Text
                End If
                ctrl = Nothing
            Next

            ' Se restringe el ingreso de la fecha de poliza a tan solo 1 año
            ' Adelante del año en proceso, para evitar errores de tipeo.
            If Year(dtFechaPol) > AnioProceso + 1 Then
                ' Example: with AnioProceso = N, a date in N+1 passes and one in N+2 is refused
                ' here before anything is written.
                MessageBox.Show(String.Format("No se permite  elegir una fecha de póliza [{0}] con un año mayor al año en proceso [{1}].", dtFechaPol.ToShortDateString(), AnioProceso))
                Exit Function
            End If

            ' An already assigned folio encodes its period in its first four digits. Example:
            ' GrupoValue 2407015 gives grupo "2407015", year "20" & "24" = 2024 and month "07" =
            ' 7. A folio shorter than four digits makes Substring throw, which ends in the Catch.
            If GrupoValue > 0 Then
                Dim grupo As String = GrupoValue
                Dim numAgrupacionAnio As Integer = "20" & grupo.Substring(0, 2)
                Dim numAgrupacionMes As Integer = grupo.Substring(2, 2)

                ' Re-saving a voucher that already has a folio requires the date to stay in that
                ' folio's month and year, because the folio is reused unchanged below.
                If Not (Month(dtFechaPol) = numAgrupacionMes AndAlso Year(dtFechaPol) = numAgrupacionAnio) Then
                    MessageBox.Show("La fecha de poliza debe ser del mismo mes y año del folio asignado", "Importante")
                    Exit Function
                End If

            End If

            ' This branch runs when the period typed in the header differs from the loaded system
            ' period. Or evaluates both comparisons, and either mismatch enters it.
            If Not (strMesProceso = MesProceso) Or Not (strAnioProceso = AnioProceso) Then

                ' Only a later period can be confirmed. An earlier one is refused outright. On Yes
                ' the rows are moved to the voucher date's period and the folio is drawn from it.
                If (Month(dtFechaPol) > MesProceso AndAlso Year(dtFechaPol) = AnioProceso) OrElse
                    Year(dtFechaPol) > AnioProceso Then

                    ' IIf pads a one-digit month with a zero for the prompt, so month 3 is shown
                    ' as "03".
                    If MessageBox.Show("El Periodo del Sistema es: " &
                                       "(MesSistema = " & MesProceso & " y AnioSistema= " & AnioProceso & ")" & vbCrLf &
                                       "¿Desea contabilizarla en el Periodo; " & IIf(Len(Month(dtFechaPol).ToString.Trim) = 1, "0" & Month(dtFechaPol), Month(dtFechaPol)) & "/" & Year(dtFechaPol) & "?",
                                       "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Every current row gets the voucher date's month and year, so the saved
                        ' rows carry the accepted period rather than the one typed in the header.
                        For Each row As DataRow In BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            row("MesProceso") = Month(dtFechaPol)
                            row("AnioProceso") = Year(dtFechaPol)
                        Next
                        ' The folio is drawn for the voucher date's period, keyed by IdCaptura;
                        ' the other overload passes its AccountingSystemId here.
                        NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(Year(dtFechaPol), Month(dtFechaPol), IdCaptura)
                    Else
                        MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                Else
                    ' A date in the same or an earlier period than the system is refused while the
                    ' header period differs, and nothing is saved.
                    MessageBox.Show("La Póliza elegida, pertenece a otro Mes y Anio," & vbCrLf &
                                    "que el Mes y Anio Proceso del Sistema." & vbCrLf &
                                    "(MesSistema = " & MesProceso & " y AnioSistema= " & AnioProceso & ")" & vbCrLf &
                                    "No se grabó la información.", "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            Else

                '---------------------------------------------------------------
                ''Agregar la siguiente validación, el Mes y el Año del Período del sistema 
                '' No deben de cambiar para poder contabilizar la póliza, a menos que el operador quiera
                '' contabilizar la póliza en otro período...
                '---------------------------------------------------------------
                ''MonthProceso and AnioProceso son los numeros que tiene cargados..
                ''FechaPoliza es lo que esta capturando en el control, aquí obtener el mes y año y comparar

                If Month(dtFechaPol) = MesProceso AndAlso Year(dtFechaPol) = AnioProceso Then
                Else

                    ' Here the header period matches the system period, but the voucher date does
                    ' not. The user is warned first, and only a later period may still be
                    ' accepted.
                    MessageBox.Show("El campo Fecha de Póliza, debe de coincidir con el campo MesProceso y AnioProceso que se muestra en la Pantalla.", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' This is the same later-period test written with And/Or. Since every operand
                    ' is a plain comparison, the result matches the short-circuit form used above.
                    If (Month(dtFechaPol) > MesProceso And Year(dtFechaPol) = AnioProceso) Or (Year(dtFechaPol) > AnioProceso) Then
                        If MessageBox.Show("¿Desea contabilizarla en el Periodo; " & IIf(Len(Month(dtFechaPol).ToString.Trim) = 1, "0" & Month(dtFechaPol), Month(dtFechaPol)) & "/" & Year(dtFechaPol) & "?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ''Asignar los valores del MesProceso y el AnioProceso al DataTable
                            Dim _rows() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            Dim rInd0 As Integer = 0
                            Dim row As DataRow

                            ' Moves all current rows to the voucher date's period before a folio
                            ' for that period is drawn, as in the branch above.
                            While rInd0 < _rows.Length
                                row = _rows(rInd0)
                                row("MesProceso") = Month(dtFechaPol)
                                row("AnioProceso") = Year(dtFechaPol)

                                rInd0 = rInd0 + 1
                            End While

                            NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(Year(dtFechaPol), Month(dtFechaPol), IdCaptura)
                        Else
                            MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    Else
                        ' A voucher date earlier than the system period always ends here without
                        ' saving.
                        MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
            End If

            ' An existing folio overrides any folio just drawn above, so a saved voucher keeps its
            ' number on later saves. Only when no branch drew one is a folio taken for the loaded
            ' system period.
            If GrupoValue > 0 Then
                NumGrupo = GrupoValue
            Else
                If NumGrupo = 0 Then
                    NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(AnioProceso, MesProceso, IdCaptura)
                End If
            End If

            '' Asignar el valor del grupo a los renglones de la tabla Header que se tecleo
            Dim _rows2() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            Dim rIndigo As Integer = 0
            Dim row2 As DataRow
            While rIndigo < _rows2.Length
                row2 = _rows2(rIndigo)
                row2(fieldGrupo) = NumGrupo
                rIndigo = rIndigo + 1
            End While

            Dim rows As DataRow()
            Dim rowCaptura As DataRow
            Dim rInd As Integer = 0

            ' A fresh Select is taken after the folio stamping. Each row gets the capture id, and
            ' the account and department codes are trimmed. The Contains checks let tables without
            ' those columns pass through.
            rows = Me.BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            While rInd < rows.Length
                rowCaptura = rows(rInd)
                ''CICLO FOR: Recorriendo cada renglon de los que tecleo...
                rowCaptura(fieldIdCaptura) = IdCaptura
                If (rowCaptura.Table.Columns.Contains("CveCtaContable")) Then
                    ' The trim is a late-bound call on the column value; it returns the value
                    ' without leading or trailing spaces.
                    rowCaptura("CveCtaContable") = rowCaptura("CveCtaContable").trim
                End If
                If (rowCaptura.Table.Columns.Contains("CveDepartamento")) Then
                    rowCaptura("CveDepartamento") = rowCaptura("CveDepartamento").trim
                End If

                rInd = rInd + 1
            End While
            ' Update persists every pending change before the cleanup below. If it throws, the
            ' Catch skips the ePoliza delete and the session update, so those stay untouched.
            BookDataset.Update()

            '::::::::Borrar los registros temporales de los archivos:,....
            ''--Borrar el temporal que se creo desde el control de encabezado... ePoliza..
            sql = "DELETE FROM ePoliza WHERE FolioPoliza = " & NumGrupo & " AND NUM_DOC<0"
            SQLDisconectedSchema.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)

            ' A positive session id marks a voucher started from the cheque/transfer flow. The
            ' session's ID_PT18_FIELD selects the cxpDB00pt18 record that gets this folio and the
            ' state 'CONTA'.
            If SessionId_ChequesTransferencias > 0 Then
                Dim CLS_SESSION As New CLS_SESS_VARS(SessionId_ChequesTransferencias)
                Dim err As Boolean = False
                If CLS_SESSION IsNot Nothing Then
                    Dim id_Pt18 As Integer = 0
                    id_Pt18 = CLS_SESSION.getVar("ID_PT18_FIELD", err)

                    Dim sqlUpdPt18 As String = ""
                    sqlUpdPt18 = "UPDATE cxpDB00pt18 SET FolioPoliza=" & NumGrupo & ", States18='CONTA'"
                    sqlUpdPt18 = sqlUpdPt18 & " WHERE NUM_DOC = " & id_Pt18
                    SQLDisconectedSchema.ExecuteNonQuery(sqlUpdPt18, CONFIG.SystemConnectionString)
                    CLS_SESSION.closeSession()
                    ' Closing the session and zeroing the id keeps a later save of this voucher
                    ' from updating the same record again.
                    SessionId_ChequesTransferencias = 0
                End If
            End If


            MessageBox.Show("Información grabada con éxito." & vbCrLf & "Folio de Agrupación #: " & NumGrupo, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Storing the folio in GrupoValue makes the next save reuse it and applies the folio
            ' month/year check above.
            GrupoValue = NumGrupo
            Me.txtNumAgrupacion.Text = NumGrupo
            Me.Refresh()

            ' On Yes the process period is reloaded and the form cleared for a new voucher. On No
            ' the form keeps its rows and folio, and saving again writes under the same folio.
            If MessageBox.Show("¿Desea salir de la captura de esta Póliza.?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                obtieneMesAnioProceso()
                clearControls()
            Else
            End If
            Return True
        Catch ex As Exception
            ' Only the message is shown; the function then falls through and returns the Boolean
            ' default False.
            MessageBox.Show("SaveInfo:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' This overload runs the same steps as the one above, but every folio request uses
    ''' AccountingSystemId instead of IdCaptura. The rows are still stamped with IdCaptura.
    ''' </summary>
    Public Function SaveInfo(ByVal AccountingSystemId As Integer) As Boolean

        Dim NumGrupo As Integer = 0

        Try

            '---------------------------------------------------------------
            '
            'Pasos
            'Grabar los archivos en el ADAP
            'Borrar los archivos temporalmente grabados en el control de DETAIL
            '---------------------------------------------------------------
            '' -------------------------------------------------------
            '' Actualizar la valor en la tabla 
            '' -------------------------------------------------------

            Dim rowsCapturados() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            ' An empty capture or a deleted-only grid stops here before any folio or database
            ' work.
            If rowsCapturados.Length = 0 Then
                MessageBox.Show("No ha capturado ninguna partida, favor de verificar", "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If Not validCargosAbonos() Then
                MessageBox.Show(String.Format("La póliza está descuadrada, debe cuadrar en la sección de RESUMEN: el campo de CARGOS y el de CRÉDITOS.{0}(Campo: {1} y Campo: {2})", vbCrLf, fieldCargos, fieldAbonos), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return FALSE
            End If

            ''Declarar las varuables que almacenaran la Fecha de Poliza, Mes y AnioProceso....
            Dim strMesProceso As String = ""
            Dim strAnioProceso As String = ""
            Dim dtFechaPol As DateTime = Nothing

            ''Codigo para obtener los valores de esos controles..
            Dim sql As String
            Dim x As Object
            Dim ctrl As CTRL_BASE
            ' The header editors are read by control name. Only MesProceso, AnioProceso and
            ' FechaPoliza are used, and the last match of each name wins.
            For Each x In Me.HeaderXtraScrollableControl.Controls
                ctrl = CType(x, CTRL_BASE)
                If ctrl.Name = "MesProceso" Then
                    strMesProceso = ctrl.Editor.Text
                End If
                If ctrl.Name = "AnioProceso" Then
                    strAnioProceso = ctrl.Editor.Text
                End If
                If ctrl.Name = "FechaPoliza" Then
                    dtFechaPol = ctrl.Editor.Text
                End If
                ctrl = Nothing
            Next

            ' Se restringe el ingreso de la fecha de poliza a tan solo 1 año
            ' Adelante del año en proceso, para evitar errores de tipeo.
            If Year(dtFechaPol) > AnioProceso + 1 Then
                MessageBox.Show(String.Format("No se permite  elegir una fecha de póliza [{0}] con un año mayor al año en proceso [{1}].", dtFechaPol.ToShortDateString(), AnioProceso))
                Exit Function
            End If

            ' A reused folio pins the voucher date to the month and year encoded in its first four
            ' digits, as in the first overload.
            If GrupoValue > 0 Then
                Dim grupo As String = GrupoValue
                Dim numAgrupacionAnio As Integer = "20" & grupo.Substring(0, 2)
                Dim numAgrupacionMes As Integer = grupo.Substring(2, 2)

                If Not (Month(dtFechaPol) = numAgrupacionMes AndAlso Year(dtFechaPol) = numAgrupacionAnio) Then
                    MessageBox.Show("La fecha de poliza debe ser del mismo mes y año del folio asignado", "Importante")
                    Exit Function
                End If

            End If

            ' When the header period differs from the system period, only a later voucher date can
            ' be accepted after confirmation; otherwise nothing is saved.
            If Not (strMesProceso = MesProceso) Or Not (strAnioProceso = AnioProceso) Then

                ' Only a later period can be confirmed here. On Yes the rows are moved to the
                ' voucher date's period and the folio is drawn from it.
                If (Month(dtFechaPol) > MesProceso AndAlso Year(dtFechaPol) = AnioProceso) OrElse
                    Year(dtFechaPol) > AnioProceso Then

                    If MessageBox.Show("El Periodo del Sistema es: " &
                                       "(MesSistema = " & MesProceso & " y AnioSistema= " & AnioProceso & ")" & vbCrLf &
                                       "¿Desea contabilizarla en el Periodo; " & IIf(Len(Month(dtFechaPol).ToString.Trim) = 1, "0" & Month(dtFechaPol), Month(dtFechaPol)) & "/" & Year(dtFechaPol) & "?",
                                       "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        For Each row As DataRow In BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            row("MesProceso") = Month(dtFechaPol)
                            row("AnioProceso") = Year(dtFechaPol)
                        Next
                        ' The folio comes from the voucher date's period within the accounting
                        ' system passed in by the caller.
                        NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(Year(dtFechaPol), Month(dtFechaPol),
                                                                                 AccountingSystemId)
                    Else
                        MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                Else
                    MessageBox.Show("La Póliza elegida, pertenece a otro Mes y Anio," & vbCrLf &
                                    "que el Mes y Anio Proceso del Sistema." & vbCrLf &
                                    "(MesSistema = " & MesProceso & " y AnioSistema= " & AnioProceso & ")" & vbCrLf &
                                    "No se grabó la información.", "",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            Else

                '---------------------------------------------------------------
                ''Agregar la siguiente validación, el Mes y el Año del Período del sistema 
                '' No deben de cambiar para poder contabilizar la póliza, a menos que el operador quiera
                '' contabilizar la póliza en otro período...
                '---------------------------------------------------------------
                ''MonthProceso and AnioProceso son los numeros que tiene cargados..
                ''FechaPoliza es lo que esta capturando en el control, aquí obtener el mes y año y comparar

                If Month(dtFechaPol) = MesProceso AndAlso Year(dtFechaPol) = AnioProceso Then
                Else

                    MessageBox.Show("El campo Fecha de Póliza, debe de coincidir con el campo MesProceso y AnioProceso que se muestra en la Pantalla.", "",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' When the period is later, the user may move the rows to it; when it is
                    ' earlier, the save is refused.
                    If (Month(dtFechaPol) > MesProceso And Year(dtFechaPol) = AnioProceso) Or (Year(dtFechaPol) > AnioProceso) Then
                        If MessageBox.Show("¿Desea contabilizarla en el Periodo; " & IIf(Len(Month(dtFechaPol).ToString.Trim) = 1, "0" & Month(dtFechaPol), Month(dtFechaPol)) & "/" & Year(dtFechaPol) & "?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ''Asignar los valores del MesProceso y el AnioProceso al DataTable
                            Dim _rows() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                            Dim rInd0 As Integer = 0
                            Dim row As DataRow

                            While rInd0 < _rows.Length
                                row = _rows(rInd0)
                                row("MesProceso") = Month(dtFechaPol)
                                row("AnioProceso") = Year(dtFechaPol)

                                rInd0 = rInd0 + 1
                            End While

                            NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(Year(dtFechaPol), Month(dtFechaPol),
                                                                                     AccountingSystemId)
                        Else
                            MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return False
                        End If
                    Else
                        MessageBox.Show("No se grabó la información.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                End If

            End If

            ' As in the first overload, an existing GrupoValue takes precedence, and only a
            ' still-zero NumGrupo triggers a request for the loaded system period.
            If GrupoValue > 0 Then
                NumGrupo = GrupoValue
            Else
                If NumGrupo = 0 Then
                    NumGrupo = PolicyConfigBAL.GetNextFolio_Serie_AnioMesProceso(AnioProceso, MesProceso,
                                                                                 AccountingSystemId)
                End If
            End If

            '' Asignar el valor del grupo a los renglones de la tabla Header que se tecleo
            Dim _rows2() As DataRow = BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            Dim rIndigo As Integer = 0
            Dim row2 As DataRow
            ' Writes the chosen folio into every current row before the dataset is persisted.
            While rIndigo < _rows2.Length
                row2 = _rows2(rIndigo)
                row2(fieldGrupo) = NumGrupo
                rIndigo = rIndigo + 1
            End While

            Dim rows As DataRow()
            Dim rowCaptura As DataRow
            Dim rInd As Integer = 0

            ' The capture id written here is IdCaptura, not AccountingSystemId; only the folio
            ' numbering uses the parameter.
            rows = Me.BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
            While rInd < rows.Length
                rowCaptura = rows(rInd)
                ''CICLO FOR: Recorriendo cada renglon de los que tecleo...
                rowCaptura(fieldIdCaptura) = IdCaptura
                If (rowCaptura.Table.Columns.Contains("CveCtaContable")) Then
                    rowCaptura("CveCtaContable") = rowCaptura("CveCtaContable").trim
                End If
                If (rowCaptura.Table.Columns.Contains("CveDepartamento")) Then
                    rowCaptura("CveDepartamento") = rowCaptura("CveDepartamento").trim
                End If

                rInd = rInd + 1
            End While
            ' Persists the rows first; the temporary ePoliza delete and the cheque/transfer update
            ' only run after it succeeds.
            BookDataset.Update()


            '::::::::Borrar los registros temporales de los archivos:,....
            ''--Borrar el temporal que se creo desde el control de encabezado... ePoliza..
            sql = "DELETE FROM ePoliza WHERE FolioPoliza = " & NumGrupo & " AND NUM_DOC<0"
            SQLDisconectedSchema.ExecuteNonQuery(sql, CONFIG.SystemConnectionString)

            ' The linked cheque/transfer record is updated once, and the session is closed and its
            ' id reset to 0.
            If SessionId_ChequesTransferencias > 0 Then
                Dim CLS_SESSION As New CLS_SESS_VARS(SessionId_ChequesTransferencias)
                Dim err As Boolean = False
                If CLS_SESSION IsNot Nothing Then
                    Dim id_Pt18 As Integer = 0
                    id_Pt18 = CLS_SESSION.getVar("ID_PT18_FIELD", err)

                    Dim sqlUpdPt18 As String = ""
                    sqlUpdPt18 = "UPDATE cxpDB00pt18 SET FolioPoliza=" & NumGrupo & ", States18='CONTA'"
                    sqlUpdPt18 = sqlUpdPt18 & " WHERE NUM_DOC = " & id_Pt18
                    SQLDisconectedSchema.ExecuteNonQuery(sqlUpdPt18, CONFIG.SystemConnectionString)
                    CLS_SESSION.closeSession()
                    SessionId_ChequesTransferencias = 0
                End If
            End If

            MessageBox.Show("Información grabada con éxito." & vbCrLf & "Folio de Agrupación #: " & NumGrupo, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The folio is kept on the control and shown in txtNumAgrupacion, so a repeated save
            ' keeps this number.
            GrupoValue = NumGrupo
            Me.txtNumAgrupacion.Text = NumGrupo
            Me.Refresh()

            If MessageBox.Show("¿Desea salir de la captura de esta Póliza.?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                obtieneMesAnioProceso()
                clearControls()
            Else
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("SaveInfo:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns False when the given document fails its DataIsValid check or the check throws. A
    ''' Nothing document counts as valid.
    ''' </summary>
    Private Function formIsValid(ByVal objDocumentUI As CLS_Book_Document) As Boolean
        Dim isValid As Boolean = True

        Try
            If (objDocumentUI IsNot Nothing) Then
                With objDocumentUI
                    If (Not .DataIsValid()) Then
                        isValid = False
                        ' Exit Try leaves the block with isValid already False and goes straight
                        ' to the Return below.
                        Exit Try
                    End If
                End With
            End If
        Catch ex As Exception
            ' An exception is shown to the user and treated as invalid input rather than passed to
            ' the caller.
            MessageBox.Show("Error en la función formIsValid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            isValid = False
        End Try

        Return isValid
    End Function
End Class
End Namespace
