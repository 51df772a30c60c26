' Carries out the period-sensitive actions of a policy capture control: deleting, totalling cargos
' against abonos, clearing, printing, moving to another month and year, warning about earlier
' periods and attaching an invoice found through Zalrevik. Each method scans the header or detail
' scrollable panel and finds fields by control Name or FieldName, so each child there must be a
' CTRL_BASE or the cast throws into the method's Catch. MesProceso and AnioProceso form the shared
' system period. obtieneMesAnioProceso loads it, DeleteInfo and avisaPolizaPeriodoAnterior compare
' the header against it, and CambiarMes overwrites it. GrupoValue locks the period once it is
' above zero, and clearControls sets it back to 0.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.eBook.CR_eBook
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraExport
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.DefaultBooks
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraScheduler.Backend
Imports DevExpress.Dashboard.Export
Imports bcParserNS

Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl


#Region "Methods"
    ''' <summary>
    ''' Reads the policy's month and year from the header, then lets deletion go ahead only for the
    ''' system period or a later one. For the later case the user must confirm. Returns True only
    ''' after the dataset update, and every early exit or exception returns the default False.
    ''' </summary>
    Private Function DeleteInfo() As Boolean

        ' Example with system period 5/Y: a header of 7/Y or 1/Y+1 is later and reaches the Yes/No
        ' question, while 3/Y is earlier and is refused outright.
        Try
            Dim strMes As String = ""
            Dim strAnio As String = ""
            Dim ctrl As System.Windows.Forms.Control
            ' The last matching control wins if names repeat. An empty or non-numeric text makes
            ' the CDbl calls below throw, and the Catch then reports it.
            For Each ctrl In HeaderXtraScrollableControl.Controls
                Dim CurrentControl As CTRL_BASE = ctrl
                If CurrentControl.Name = "MesProceso" Then
                    strMes = CurrentControl.Editor.Text
                End If
                If CurrentControl.Name = "AnioProceso" Then
                    strAnio = CurrentControl.Editor.Text
                End If
                CurrentControl = Nothing
            Next

            'EBOOK=> si elige un registro de una póliza de distinto <<MES Y AÑO>> que el del sistema 
            '<<avisar que va a eliminar una información que no corresponde a ese Mes y Año del sistema, y pone en otro periodo>>

            If CDbl(strMes) = MesProceso And CDbl(strAnio) = AnioProceso Then
            Else

                'Aquí entra porque el mes y/ó año de la póliza a eliminar, no corresponde al Mes Año del sistema.

                MessageBox.Show("La Póliza elegida, pertenece a otro Mes y Anio," + Chr(13) + Chr(10) + "que el Mes y Anio Proceso del Sistema." + Chr(13) + Chr(10) + "(MesSistema = " + MesProceso.ToString + " y AnioSistema= " + AnioProceso.ToString + ").", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' A later month counts as a later period only when the year is not earlier. Any
                ' later year counts on its own.
                If (CDbl(strMes) > MesProceso And CDbl(strAnio) >= AnioProceso) Or CDbl(strAnio) > AnioProceso Then
                    If MessageBox.Show("¿Desea eliminar la Póliza de todas maneras?.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Else
                        MessageBox.Show("Borrado No fué llevado a cabo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Function
                    End If
                Else
                    MessageBox.Show("Borrado No fué llevado a cabo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                End If

            End If

            'pone el signo de menos en la póliza para ser eliminada.
            For Each row As DataRow In BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                ' The row is not removed. Its document number is negated to mark it, so 120
                ' becomes -120, and BookDataset.Update then persists the sign. Reading a negative
                ' NUM_DOC here would flip it back to positive.
                row("NUM_DOC") = row("NUM_DOC") * -1
            Next
            BookDataset.Update()
            Return True
        Catch ex As Exception
            MessageBox.Show("DeleteInfo:" + ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Copies every non-empty header field into every current header row, fills an empty month or
    ''' year editor with the system period, numbers the movements and totals cargos and abonos.
    ''' Returns True when both totals, rounded to 2 decimals, match. An exception returns the
    ''' default False.
    ''' </summary>
    Private Function validCargosAbonos() As Boolean
        'pone en toda la tabla, para el Mes Año de Proceso, si estuvieran vacios.
        Dim dblImporte As Double = 0
        ' Despite their names, dblImporte holds the header's abonos field and dblImporteNeto holds
        ' the header's cargos field.
        Dim dblImporteNeto As Double = 0
        Try
            Dim ctrl As System.Windows.Forms.Control
            For Each ctrl In HeaderXtraScrollableControl.Controls 'Encabezado
                Dim CurrentControl As CTRL_BASE = ctrl

                ' Matching here uses Field.FieldName, while the other methods match on the
                ' control's Name.
                Dim strFieldName As String = CurrentControl.Field.FieldName
                Dim strValue As String = CurrentControl.Editor.Text

                If strFieldName = "MesProceso" Then
                    If strValue = "" Then
                        CurrentControl.Editor.Text = MesProceso
                    End If
                End If
                If strFieldName = "AnioProceso" Then
                    If strValue = "" Then
                        CurrentControl.Editor.Text = AnioProceso
                    End If
                End If

                For Each row As DataRow In BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                    If strValue <> "" Then
                        row(strFieldName) = strValue
                    End If
                Next

                If strFieldName = fieldAbonos Then
                    If strValue <> "" Then
                        dblImporte = CDbl(strValue)
                    End If
                End If
                If strFieldName = fieldCargos Then
                    If strValue <> "" Then
                        dblImporteNeto = CDbl(strValue)
                    End If
                End If

                CurrentControl = Nothing
            Next

            Dim iSumAbonos As Double = 0
            Dim iSumCargos As Double = 0

            For Each Column As System.Data.DataColumn In BookDataset.HeaderTable.Columns
                If Column.ColumnName = "NumMovimiento" Then
                End If
            Next


            ' DBNull amounts count as 0. NumMovimiento is taken from the row's position in the
            ' whole Rows collection, not in the selected current rows.
            For Each row As DataRow In BookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)
                iSumAbonos += IIf(IsDBNull(row(fieldAbonos)), 0, row(fieldAbonos))
                iSumCargos += IIf(IsDBNull(row(fieldCargos)), 0, row(fieldCargos))
                row("NumMovimiento") = BookDataset.HeaderTable.Rows.IndexOf(row) + 1

            Next

            ' A positive header amount replaces the summed rows. With rows of abonos 100 and 50,
            ' the sum is 150, but a header abonos of 200 makes the total 200.
            If dblImporte > 0 Then
                iSumAbonos = dblImporte
            End If
            If dblImporteNeto > 0 Then
                iSumCargos = dblImporteNeto
            End If

            txtSumCargos.Text = Math.Round(iSumCargos, 2)
            txtSumAbonos.Text = Math.Round(iSumAbonos, 2)

            ' Each total is rounded before subtracting. Cargos 100.004 and abonos 100.001 both
            ' become 100, so the difference is 0 and the method returns True.
            DiferenciaTextBox.Text = Math.Round(iSumCargos, 2) - Math.Round(iSumAbonos, 2)
            If Math.Round(iSumAbonos, 2) = Math.Round(iSumCargos, 2) Then
                validCargosAbonos = True
            Else
                validCargosAbonos = False
            End If
        Catch ex As Exception
            MessageBox.Show("validaCargosAbonos:" + ex.Message)


        End Try
    End Function

    ''' <summary>
    ''' Prepares the control for a new capture by reloading the book with a filter, blanking every
    ''' header editor and resetting its default, and restoring the month and year editors to the
    ''' system period.
    ''' </summary>
    Private Sub clearControls()
        'Para limpiar la información, para el botón Nuevo en el Capturador
        Try

            ' The expression 1>2 is false for every row, so as a filter it selects no records and
            ' the table is left empty.
            PredefinedFilter = "1>2"
            BookDataset.FillTable(PredefinedFilter)
            Dim ctrl As System.Windows.Forms.Control
            For Each ctrl In HeaderXtraScrollableControl.Controls
                Dim CurrentControl As CTRL_BASE = ctrl
                CurrentControl.Editor.Text = ""
                CurrentControl.InitDefaultValue("")

                If CurrentControl.Name = "MesProceso" Then 'Encabezado
                    CurrentControl.Editor.Text = MesProceso
                End If
                If CurrentControl.Name = "AnioProceso" Then 'Encabezado
                    CurrentControl.Editor.Text = AnioProceso
                End If
                CurrentControl = Nothing
            Next

            ' Zero lets CambiarMes change the period again. XML_ZalrevikInfo is not reset here.
            GrupoValue = 0
            txtNumAgrupacion.Text = ""
            txtSumAbonos.Text = ""
            txtSumCargos.Text = ""
            lblAvisoPeriodo.Text = ""
            ' The two document UI helpers are reset only when they have already been created.
            If Not objDocumentUI_Enc Is Nothing Then
                objDocumentUI_Enc.InitializeEnvironmentVariables()
            End If
            If Not objDocumentUI_Det Is Nothing Then
                objDocumentUI_Det.InitializeEnvironmentVariables()
            End If
            SessionId_ChequesTransferencias = 0

        Catch ex As Exception
            MessageBox.Show("clearControls:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds arguments from the header's policy date and CveBusqueda1 value and runs the report
    ''' named cxcPolizasxFecha. The wait cursor is restored in Finally even when the lookup or
    ''' report fails.
    ''' </summary>
    Private Sub PrintInfo()

        Cursor = Cursors.WaitCursor

        Try
            Dim FechaHI As String = ""
            Dim FechaHF As String = ""
            Dim dateFechaPoliza As Date = Nothing
            Dim strNumComprobante As String = ""
            Dim ctrl As System.Windows.Forms.Control
            For Each ctrl In HeaderXtraScrollableControl.Controls
                Dim CurrentControl As CTRL_BASE = ctrl
                If CurrentControl.Name = "FechaPoliza" Then
                    ' The editor text is converted implicitly to Date. Text that cannot be parsed
                    ' throws, and the Catch shows the message.
                    dateFechaPoliza = CurrentControl.Editor.Text
                End If
                If CurrentControl.Name = "CveBusqueda1" Then
                    strNumComprobante = CurrentControl.Editor.Text
                End If
                CurrentControl = Nothing
            Next

            Dim BAL As New CLS_ReportBAL
            Dim ReportInfo As New CLS_ReportInfo
            ReportInfo = BAL.GetReport("cxcPolizasxFecha")

            ' Positional arguments for the report: the same date twice, the comprobante number,
            ' Nothing, GrupoValue twice and 0. Their order must match what PerformReport expects
            ' for this report.
            Dim args As ArrayList = New ArrayList
            args.Add(dateFechaPoliza)
            args.Add(dateFechaPoliza)
            args.Add(strNumComprobante)
            args.Add(Nothing)
            args.Add(GrupoValue)
            args.Add(GrupoValue)
            args.Add(0)

            Dim cReport As CLS_Report = New CLS_Report
            cReport.PerformReport(ReportInfo.Id, args, 0)

        Catch ex As Exception
            MessageBox.Show("PrintInfo:" + ex.Message)


        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a new month and year, then writes them into the header editors and into
    ''' the shared MesProceso and AnioProceso. Later period comparisons in this control then use the
    ''' chosen values.
    ''' </summary>
    Public Sub CambiarMes()
        Try
            ' A positive GrupoValue marks a policy that is already saved, and its period cannot be
            ' changed. clearControls resets it to 0.
            If GrupoValue > 0 Then
                MessageBox.Show("No se puede cambiar de periodo una poliza ya grabada.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim frmSelPer As New frmSelecPeriod
            frmSelPer.ShowDialog()
            If frmSelPer.DialogResult = Windows.Forms.DialogResult.OK Then
                Dim iMes As Integer = frmSelPer.MesElegido
                Dim iAnio As Integer = frmSelPer.AnioElegido
                ' The policy date becomes day 1 of the chosen month. Choosing month 3 of year Y
                ' gives 1/3/Y in day/month/year order.
                Dim DateFechaPoliza As Date = New Date(iAnio, iMes, 1)

                Dim ctrl As System.Windows.Forms.Control
                For Each ctrl In HeaderXtraScrollableControl.Controls
                    Dim CurrentControl As CTRL_BASE = ctrl
                    If CurrentControl.Name = "MesProceso" Then
                        CurrentControl.Editor.Text = iMes
                    End If
                    If CurrentControl.Name = "AnioProceso" Then
                        CurrentControl.Editor.Text = iAnio
                    End If
                    If CurrentControl.Name = "FechaPoliza" Then
                        CurrentControl.Editor.Text = DateFechaPoliza
                    End If
                    CurrentControl = Nothing
                    ' These are assigned on every loop pass. The result is the same as setting
                    ' them once after the loop.
                    MesProceso = iMes
                    AnioProceso = iAnio
                Next
                MessageBox.Show("Periodo de la Póliza modificado con éxito a: " + iMes.ToString.Trim + "/" + iAnio.ToString.Trim, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("No se realizó ningún cambio de periodo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("CambiarMes:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a label warning when the header's period differs from the system's and the policy date
    ''' is not later than the system period. A later date or a matching period leaves the label
    ''' empty, since it is cleared first.
    ''' </summary>
    Private Sub avisaPolizaPeriodoAnterior()
        ''Si es una póliza de un periodo anterior al del Sistema, hay que avisar al ususario.
        Try
            Dim strMes As String = ""
            Dim strAnio As String = ""
            Dim dateFechaPoliza As Date = Nothing
            Dim ctrl As System.Windows.Forms.Control
            For Each ctrl In HeaderXtraScrollableControl.Controls
                Dim CurrentControl As CTRL_BASE = ctrl
                If CurrentControl.Name = "MesProceso" Then
                    strMes = CurrentControl.Editor.Text
                End If
                If CurrentControl.Name = "AnioProceso" Then
                    strAnio = CurrentControl.Editor.Text
                End If
                If CurrentControl.Name = "FechaPoliza" Then
                    dateFechaPoliza = CurrentControl.Editor.Text
                End If
                CurrentControl = Nothing
            Next
            lblAvisoPeriodo.Text = ""
            ' The first test uses the header's month and year editors, and the later test uses the
            ' FechaPoliza date. With system period 5/Y, a header of 4/Y and a date in month 6 of Y
            ' give no warning, while a date in month 4 of Y shows it.
            If CDbl(strMes) = MesProceso And CDbl(strAnio) = AnioProceso Then
            Else
                ''Si entra aquí, el cambio a considerar es que el Mes/Año sea menor que del Sistema.
                If (Month(dateFechaPoliza) > MesProceso And Year(dateFechaPoliza) = AnioProceso) Or Year(dateFechaPoliza) > AnioProceso Then
                Else
                    lblAvisoPeriodo.Text = "***La Póliza elegida pertenece a un Periodo Anterior al del Sistema***"
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("avisaPolizaPeriodoAnterior:" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the system period from the header table of the iProjectVariables book. It keeps rows
    ''' with num_doc above 0, then looks up the MesProceso and AnioProceso variables for the current
    ''' program and section.
    ''' </summary>
    Private Sub obtieneMesAnioProceso()

        'obtiene el mes y año de proceso, de eBook Configuracion.

        Try
            Dim ItemBook As CLS_BookInfo = (New CLS_Book).GetBook("iProjectVariables")
            Dim tableName As String = ItemBook.HeaderTableName
            Dim dt As DataTable
            Dim strSql As String = String.Format("Select * FROM {0} WHERE num_doc >0", tableName)
            dt = SqlHelper.ExecuteDatatable(strSql, CONFIG.SystemConnectionString)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' In an accounting system, the program is fixed to MINETRA and the section
                    ' becomes the Clave of the accounting system linked to this capture's policy
                    ' configuration. Otherwise the existing ProgramName and SectionName fields are
                    ' used.
                    If IsAccountingSystem Then
                        Dim Policy As CLS_PolicyConfigInfo = New CLS_PolicyConfigInfo
                        Dim PolicyBAL As CLS_PolicyBAL = New CLS_PolicyBAL
                        Policy = PolicyBAL.GetPolicyInfo(IdCaptura)
                        Dim AccountingSystemBAL As CLS_AccountingSystemBAL = New CLS_AccountingSystemBAL
                        Dim AccountingSystemInfo As CLS_AccountingSystemInfo = New CLS_AccountingSystemInfo
                        AccountingSystemInfo = AccountingSystemBAL.GetEntityObjects(Policy.AccountingSystemId)
                        ProgramName = "MINETRA"
                        SectionName = AccountingSystemInfo.Clave
                    End If
                    Dim ProgramaName = ProgramName
                    Dim SectionaName = SectionName
                    Dim filterExpression As String = "ProgramName='" + ProgramaName + "' AND Sectionname='" + SectionaName + "' AND Variablename='MesProceso'"
                    Dim foundRows() As DataRow = dt.Select(filterExpression)
                    If foundRows IsNot Nothing Then
                        If foundRows.Length > 0 Then
                            ' Only the first matching row is used. A DBNull NumeroValue, or no
                            ' match at all, leaves the current value unchanged.
                            MesProceso = IIf(IsDBNull(foundRows(0).Item("NumeroValue")), MesProceso, foundRows(0).Item("NumeroValue"))
                        End If
                    End If

                    filterExpression = "ProgramName='" + ProgramaName + "' AND Sectionname='" + SectionaName + "' AND Variablename='AnioProceso'"
                    foundRows = dt.Select(filterExpression)
                    If foundRows IsNot Nothing Then
                        If foundRows.Length > 0 Then
                            AnioProceso = IIf(IsDBNull(foundRows(0).Item("NumeroValue")), AnioProceso, foundRows(0).Item("NumeroValue"))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("obtieneMesAnioProceso:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up an invoice through the Zalrevik help form using the system period and the detail's
    ''' account and reference. The user can confirm a UUID already used in another policy. The
    ''' result is stored in XML_ZalrevikInfo, and the user may save right away through Add_Click.
    ''' </summary>
    Private Sub btnZalrevik_Click(sender As Object, e As EventArgs) Handles btnZalrevik.Click
        Cursor = Cursors.WaitCursor
        Try
            Dim BAL As CLS_ContabilidadElectronicaSINFbal = New CLS_ContabilidadElectronicaSINFbal
            ' The project id and connection string are cached in fields, so only the first click,
            ' or a click after an empty result, queries the business layer.
            If idZalrevikProject = 0 Then idZalrevikProject = BAL.GetIdZalrevikProject()
            If stringConexionZalrevik = "" Then stringConexionZalrevik = BAL.GetStringConexionZalrevik(idZalrevikProject)

            If idZalrevikProject = 0 Then
                MessageBox.Show("No está configurado Zalrevik, campo [IdZalrevikProject] en el book [eConfigGral] de SINF.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If stringConexionZalrevik.ToString.Trim = "" Then
                MessageBox.Show("No se encontró [stringConexionZalrevik] con el IdZalrevikProject configurado.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim frm As New frmHelpGdta
            frm.ZalrevikStringConexion = stringConexionZalrevik
            frm.MesProcesoTextBox.Text = MesProceso
            frm.AnioProcesoTextBox.Text = AnioProceso
            Dim ctrl As System.Windows.Forms.Control
            For Each ctrl In DetailXtraScrollableControl.Controls
                Dim CurrentControl As CTRL_BASE = ctrl
                If CurrentControl.Name = "CveCtaContable" Then
                    frm.CuentaContable = CurrentControl.Editor.Text
                End If
                If CurrentControl.Name = "NumReferencia" Then
                    frm.FolioFactura = CurrentControl.Editor.Text
                End If
                CurrentControl = Nothing
            Next

            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                If Not String.IsNullOrEmpty(frm.valueUUID) Then
                    Dim _BAL As New CLS_PolizaBAL
                    ' The current grouping number is passed along with the UUID, and a non-empty
                    ' result names another policy that already uses it. Answering No exits before
                    ' XML_ZalrevikInfo is replaced, so any earlier selection stays.
                    Dim _Poliza As String = _BAL.GetPolizaDelUUID(txtNumAgrupacion.Text, frm.valueUUID)
                    If Not String.IsNullOrEmpty(_Poliza) Then
                        If MessageBox.Show($"El UUID [{frm.valueUUID}] ya está siendo utilizado en la póliza [{_Poliza}]. ¿Desea continuar de cualquier forma?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

                ' XML_ZalrevikInfo is replaced whenever the form returns OK, even when the UUID is
                ' empty. CInt and CDbl throw on non-numeric form values, and the Catch reports it.
                XML_ZalrevikInfo = New CLS_gMaestraInfo
                XML_ZalrevikInfo.ID = CInt(frm.valueID)
                XML_ZalrevikInfo.RFCEmisor = frm.valueRFCEmisor
                XML_ZalrevikInfo.uuid = frm.valueUUID
                XML_ZalrevikInfo.Total = CDbl(frm.valueTotal)
                XML_ZalrevikInfo.IdGrupoXMLs = frm.valueIdGrupoXMLs

                If MessageBox.Show("La factura ha sido encontrada con UUID: " + XML_ZalrevikInfo.uuid.ToString + vbNewLine + "¿Desea actualizar la información en este momento?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The add handler is called directly with Nothing arguments, so it must not
                    ' depend on sender or e.
                    Add_Click(Nothing, Nothing)
                End If

            End If
        Catch Ex As Exception
            MessageBox.Show($"btnZalrevik_Click: {Ex.Message}")
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class
End Namespace
