' Checks a physical stocktake grid against stored theoretical stock, locks request fields on
' service documents, checks that amounts match payments, and sends status-change emails. Every
' helper takes the form as a late-bound Object and reaches its grid, dataset and document UI
' through members resolved at run time. InventValidInventarioFisico first finds the header table
' of the active 'eProduct' block, then calls PintaCamposErroneos and PintaCamposAdvertencias for
' each current row and turns their counts into a block, a question or a pass. The two email
' functions read SMTP settings from the first row of a configuration table on a second connection.
' They send only when the status being saved differs from the status already stored.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Data
Imports System.Collections

Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Returns how many checks failed for one grid row, from 0 to 2, and colours each failing cell.
    ''' Existencia turns yellow when it differs from the stored Exis_TeorU after both are rounded to
    ''' 4 decimals. For example, 10.00004 against 10.0 rounds to 10.0000 on both sides and passes,
    ''' while 10.0002 against 10.0 is marked. PrecioPromedio turns yellow-green when the price is
    ''' zero but Diferencia is not.
    ''' </summary>
    Public Shared Function PintaCamposErroneos(code As Object, ByRef grdProductos As DataGridView, numFila As Integer,
                                               nombreTabla As String, PrecioUnitario As Double, Diferencia As Double) As Integer
        PintaCamposErroneos = 0
        Dim strSQL As String = ""
        Dim cells As New DataGridViewCellStyle()
        cells.BackColor = Color.Yellow
        Dim cells2 As New DataGridViewCellStyle()
        cells2.BackColor = Color.YellowGreen
        Dim cells3 As New DataGridViewCellStyle()
        cells3.BackColor = Color.Orange
        Dim numeroErrores As Integer = 0
        Dim exisTeorU As Double = 0.0
        Try
            ' Only the article code is quoted, with its single quotes doubled, so a code like O'X
            ' becomes 'O''X'. The table name is inserted as received, and only header rows with
            ' num_doc > 0 are considered.
            strSQL = String.Format("select isnull(Exis_TeorU,0) from " + nombreTabla + " where num_doc > 0 and CLAVE = '{0}';", Convert.ToString(code).Replace("'", "''"))
            Dim obj = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)
            ' A DBNull result leaves the theoretical stock at 0, so any non-zero Existencia in the
            ' grid is then marked.
            If Not (IsDBNull(obj)) Then
                exisTeorU = obj.ToString()
            End If
            ' CDbl raises on a DBNull cell, and the Catch below handles it. This check runs before
            ' PintaCamposAdvertencias has replaced empty cells with 0 for the same row.
            If Math.Round(exisTeorU, 4) <> Math.Round(CDbl(grdProductos.Item("Existencia", numFila).Value), 4) Then
                grdProductos.Item("Existencia", numFila).Style = cells
                numeroErrores += 1
            End If
            If (PrecioUnitario = 0.0) And (Diferencia <> 0) Then
                grdProductos.Item("PrecioPromedio", numFila).Style = cells2
                numeroErrores += 1
            End If
            PintaCamposErroneos = numeroErrores
        Catch ex As Exception
            ' Returning 1 after an exception makes the caller count the row as an error, which
            ' blocks the save.
            MessageBox.Show($"PintarCamposErroneos: {ex.Message}")
            PintaCamposErroneos = 1
        End Try
    End Function
    ''' <summary>
    ''' Marks Unidades orange when it differs from Existencia after rounding to 4 decimals, and
    ''' returns 0 or 1. An exception also returns 1, which the caller counts as a warning, not an
    ''' error.
    ''' </summary>
    Public Shared Function PintaCamposAdvertencias(code As Object, ByRef grdProductos As DataGridView, numFila As Integer, nombreTabla As String, PrecioUnitario As Double) As Integer
        PintaCamposAdvertencias = 0
        Dim strSQL As String = ""
        Dim cells3 As New DataGridViewCellStyle()
        cells3.BackColor = Color.Orange
        Dim numeroAdv As Integer = 0
        Dim exisTeorU As Double = 0.0
        Try
            ' These lines write 0 back into empty cells, so the grid's bound data is changed as a
            ' side effect of validation.
            If IsDBNull(grdProductos.Item("Unidades", numFila).Value) Then grdProductos.Item("Unidades", numFila).Value = 0
            If IsDBNull(grdProductos.Item("Existencia", numFila).Value) Then grdProductos.Item("Existencia", numFila).Value = 0
            If Math.Round(CDbl(grdProductos.Item("Unidades", numFila).Value), 4) <> Math.Round(CDbl(grdProductos.Item("Existencia", numFila).Value), 4) Then
                grdProductos.Item("Unidades", numFila).Style = cells3
                numeroAdv += 1
            End If
            PintaCamposAdvertencias = numeroAdv
        Catch ex As Exception
            MessageBox.Show($"PintarCamposAdvertencias: {ex.Message}")
            PintaCamposAdvertencias = 1
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the stocktake may be saved. Any error blocks the save, while warnings
    ''' let the user decide. Any exception, including a missing 'eProduct' block, shows a message
    ''' and returns False.
    ''' </summary>
    Public Shared Function InventValidInventarioFisico(eBookForm As Object) As Boolean
        Dim grdProductos As DataGridView
        Dim numeroErrores As Integer = 0
        Dim numeroAdv As Integer = 0
        Dim strSQL As String = ""
        Dim dt As New DataTable()
        Dim strTablaEnc As String
        Dim PrecioUnitario As Double = 0.0
        Dim Diferencia As Double = 0.0
        Try
            ' Takes the header table name from the first active 'eProduct' block with a positive
            ' starting folio. If no block matches, Rows.Item(0) throws and the Catch returns
            ' False.
            strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
            dt = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
            strTablaEnc = dt.Rows.Item(0).Item("TAB_ENC").ToString().Trim()
            grdProductos = eBookForm.dgvdetail
            ' A grid with one row or fewer is refused before any row is checked.
            If grdProductos.RowCount <= 1 Then
                MessageBox.Show("El documento no puede ser guardado si haber capturado un detalle.")
                Return False
            End If
            Dim dstEntradasSalidas As DataTable = grdProductos.DataSource
            ' An empty filter with CurrentRows returns every row except deleted ones. The loop
            ' pairs the n-th returned row with grid row n, so colours land on the right cells only
            ' while the grid shows the rows in table order.
            Dim drCurrent() As DataRow = dstEntradasSalidas.Select("", "", DataViewRowState.CurrentRows)
            If drCurrent IsNot Nothing AndAlso drCurrent.Length > 0 Then
                Dim codeP As String
                Dim counterG As Integer = 0
                Dim counterAdv As Integer = 0
                For Each dr As DataRow In drCurrent
                    codeP = dr.Item("Articulo").ToString()
                    ' Empty price or difference values become 0.0. An empty price with a non-zero
                    ' difference is therefore reported as an error.
                    If Not IsDBNull(dr.Item("PrecioPromedio")) Then PrecioUnitario = dr.Item("PrecioPromedio") Else PrecioUnitario = 0.0
                    If Not IsDBNull(dr.Item("Diferencia")) Then Diferencia = dr.Item("Diferencia") Else Diferencia = 0.0
                    ' Each row adds at most one to the error count, however many of its cells were
                    ' coloured.
                    If PintaCamposErroneos(codeP, grdProductos, counterG, strTablaEnc, PrecioUnitario, Diferencia) > 0 Then
                        numeroErrores += 1
                    End If
                    counterG += 1
                    If PintaCamposAdvertencias(codeP, grdProductos, counterAdv, strTablaEnc, PrecioUnitario) > 0 Then
                        numeroAdv += 1
                    End If
                    counterAdv += 1
                Next
            End If
            ' Yellow and yellow-green marks always stop the save. Orange marks alone lead to the
            ' Yes/No question below.
            If numeroErrores > 0 Then
                MsgBox($"Los valores que han sido marcados de amarillo han cambiado su valor desde la generación del inventario físico inicial. {vbCrLf}Los valores marcados de verde son porque no pueden estar en cero. {vbCrLf}Los valores macados con color naranja, es para indicar que hay existencia en las unidades que se deja en cero. {vbCrLf}Es necesario corregir los verdes y amarillos para guardar los cambios.")
                numeroErrores = 0
                Return False
            ElseIf numeroAdv > 0 Then
                ' Answering Yes means the user wants to correct first, so the function returns
                ' False. Answering No lets the save continue.
                If MsgBox($"Los valores macados con naranja, indican que hay diferencia con la existencia teórica. {vbCrLf}¿Desea corregir antes de guardar los cambios?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show($"InventValidInventarioFisico: {ex.Message}")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Makes the header request fields read-only when the first header row holds a positive
    ''' NumeroSolicitud. A missing form, dataset, header table or header row returns silently
    ''' without changing anything.
    ''' </summary>
    Public Shared Sub AldeviaDisableServiceControls(eBookForm As Object)
        Try
            If eBookForm Is Nothing OrElse (eBookForm.BookDataset Is Nothing OrElse eBookForm.BookDataset.dtEnc Is Nothing OrElse Not (eBookForm.BookDataset.dtEnc.Rows.Count > 0)) Then
                Return
            End If

            With eBookForm
                ' AndAlso keeps CInt from running unless the value is numeric. A value of "0"
                ' leaves the fields editable, while "15" locks them.
                If Not String.IsNullOrEmpty(.BookDataset.dtEnc.Rows(0)("NumeroSolicitud").ToString.Trim) AndAlso IsNumeric(.BookDataset.dtEnc.Rows(0)("NumeroSolicitud")) AndAlso CInt(.BookDataset.dtEnc.Rows(0)("NumeroSolicitud")) > 0 Then
                    If .objDocumentUI.HeaderPanel IsNot Nothing Then
                        ' The check compares exact types, so a header panel of a derived
                        ' TabControl or Panel type matches neither branch and nothing is locked.
                        ' For a TabControl, every tab page is processed.
                        If GetType(TabControl).Equals(.objDocumentUI.HeaderPanel.GetType) Then
                            For Each tabPage In CType(.objDocumentUI.HeaderPanel, TabControl).TabPages
                                ChangePageFieldsReadOnlyProperty(tabPage, True)
                            Next
                        ElseIf GetType(Panel).Equals(.objDocumentUI.HeaderPanel.GetType) Then
                            ChangePageFieldsReadOnlyProperty(.objDocumentUI.HeaderPanel, True)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show($"AldeviaDisableServiceControls: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Looks only at the direct child controls of the page, matching their trimmed, upper-cased
    ''' names against the fixed list below. A control whose type is named CTRL_FECHA also has its
    ''' date picker disabled. Every matched control must expose Editor.ReadOnly; otherwise the
    ''' late-bound call throws, the message is shown, and the remaining controls are skipped.
    ''' </summary>
    Private Shared Sub ChangePageFieldsReadOnlyProperty(PageObject As Object, bReadOnly As Boolean)
        Try
            If Not PageObject Is Nothing Then
                Dim ctrlFldNameList As New ArrayList()
                ctrlFldNameList.Add("NUMEROSOLICITUD")
                ctrlFldNameList.Add("NCONTROL")
                ctrlFldNameList.Add("EMPRESA")
                ctrlFldNameList.Add("RFC")
                ctrlFldNameList.Add("DIRECCION")
                ctrlFldNameList.Add("COLONIA")
                ctrlFldNameList.Add("CODIGOPOSTAL")
                ctrlFldNameList.Add("MUNICIPIO")
                ctrlFldNameList.Add("ESTADO")
                ctrlFldNameList.Add("USUARIO")
                ctrlFldNameList.Add("DEPARTAMENTO")
                ctrlFldNameList.Add("FECHA")
                ctrlFldNameList.Add("TOTAL")
                ctrlFldNameList.Add("TIPODESERVICIO")
                ctrlFldNameList.Add("FACTURADO")

                For Each ctrlF In PageObject.Controls
                    If ctrlFldNameList.Contains(ctrlF.Name.ToString.Trim.ToUpper) Then
                        If ctrlF.GetType().Name.Trim.ToUpper = "CTRL_FECHA" Then
                            ctrlF.dtpField.Enabled = Not bReadOnly
                        End If
                        ctrlF.Editor.ReadOnly = bReadOnly
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show($"ChangePageFieldsReadOnlyProperty: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Compares the detail totals of Importe and Pagos after rounding each to 2 decimals. For
    ''' example, 100.004 against 100.00 passes, while 100.01 against 100.00 fails. A missing form
    ''' passes.
    ''' </summary>
    Public Shared Function ValidarImporteContraPagos(eBookForm As Object) As Boolean
        If eBookForm IsNot Nothing Then
            With eBookForm
                Dim importeT As Double = .objDocumentUI.GetDetailColumnTotal("Importe")
                Dim pagosT As Double = .objDocumentUI.GetDetailColumnTotal("Pagos")
                If Math.Round(importeT, 2) <> Math.Round(pagosT, 2) Then
                    MessageBox.Show("La suma de los importes no cuadra con la suma de los pagos.")
                    Return False
                End If
            End With
        End If

        Return True
    End Function

    ''' <summary>
    ''' Emails a fixed pair of recipients when a project of type "Proyecto" is being set to
    ''' TERMINADO (compared case-insensitively) and the stored status is not yet TERMINADO. Because
    ''' it compares with the stored row, it must run before the save writes the new status; run
    ''' afterwards, it never sends. It returns True on every path that does not throw. After an
    ''' exception it shows the message and falls through to the default False.
    ''' </summary>
    Public Shared Function SendProjectFinishedEmail(eBookForm As Object) As Boolean
        Try
            If eBookForm IsNot Nothing Then
                With eBookForm
                    If .txtNumDoc.Text.Trim <> String.Empty Then
                        Dim Estatus As String = .objDocumentUI.GetFieldValue("Estatus")
                        Dim Razon_social_cliente As String = .objDocumentUI.GetFieldValue("RaznSocial")
                        Dim Firma_instalador As String = .objDocumentUI.GetFieldValue("Instalador")
                        Dim Tipo As String = .objDocumentUI.GetFieldValue("TipoProyecto")
                        If String.Compare(Estatus, "TERMINADO", True) = 0 Then
                            ' Val reads only the leading digits, so "12abc" gives 12 and blank or
                            ' non-numeric text gives 0, which skips the email.
                            Dim num_doc As Integer = Val(.txtNumDoc.Text.Trim)
                            If num_doc > 0 Then

                                Dim sql As String = $"select ESTATUS from dbenc135 where num_doc = {num_doc};"
                                ' Convert.ToString turns a missing value into an empty string. A
                                ' document with no stored row therefore counts as not yet
                                ' finished, and the email is sent.
                                Dim Estatus_current As String = Convert.ToString(SqlHelper.ExecuteScalar(sql, CONFIG.SystemConnectionString))

                                If String.Compare(Estatus_current, "TERMINADO", True) <> 0 Then
                                    If String.Compare(Tipo, "Proyecto", True) = 0 Then
                                        sql = "select top 1 * from dbconfig99;"
                                        ' The SMTP login is used both as the credential and as the
                                        ' sender address, with a fixed display name.
                                        Dim dtCfg3 As DataTable = SqlHelper.ExecuteDatatable(sql, CONFIG.WelraviaConnectionString)
                                        If dtCfg3 IsNot Nothing AndAlso dtCfg3.Rows.Count > 0 Then

                                            With dtCfg3.Rows(0)
                                                Dim strMessage As String = $"El instalador [{Firma_instalador}] del proyecto [{num_doc}] para [{Razon_social_cliente}] ha cambiado el estatus del proyecto a TERMINADO."
                                                Dim strSubject As String = $"Proyecto {num_doc} Terminado"
                                                Dim sEmailAddrTo As String() = {"supervisor@empresa.example", "obras@empresa.example"}
                                                CLS_Email.SendEmailMessage(
                                                    .Item("SmtpServer"),
                                                    .Item("SmtpPort"),
                                                    .Item("SmtpLogin"),
                                                    .Item("SmtpPass"),
                                                    .Item("SmtpLogin"),
                                                    "Minetra Clientes",
                                                    sEmailAddrTo,
                                                    strSubject,
                                                    strMessage)
                                            End With
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End With
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show($"xBook: {ex.Message}")
        End Try
    End Function
    ''' <summary>
    ''' Works like SendProjectFinishedEmail but for tickets. It triggers on CERRADO against the
    ''' stored row in its own table, has no project-type check, and always runs before the save for
    ''' the same reason. Recipients come from the document's Email field.
    ''' </summary>
    Public Shared Function SendTicketsEmail(eBookForm As Object) As Boolean
        Try
            If eBookForm IsNot Nothing Then
                With eBookForm
                    If .txtNumDoc.Text.Trim <> String.Empty Then
                        Dim Estatus As String = .objDocumentUI.GetFieldValue("Estatus")
                        Dim Cliente As String = .objDocumentUI.GetFieldValue("Cliente")
                        Dim Asignadoa As String = .objDocumentUI.GetFieldValue("Asignadoa")
                        Dim Asunto As String = .objDocumentUI.GetFieldValue("Asunto")
                        Dim Email As String = .objDocumentUI.GetFieldValue("Email")
                        If String.Compare(Estatus, "CERRADO", True) = 0 Then
                            Dim num_doc As Integer = Val(.txtNumDoc.Text.Trim)
                            If num_doc > 0 Then
                                Dim sql As String = $"select ESTATUS from dbenc169 where num_doc = {num_doc};"
                                Dim Estatus_current As String = Convert.ToString(SqlHelper.ExecuteScalar(sql, CONFIG.SystemConnectionString))
                                If String.Compare(Estatus_current, "CERRADO", True) <> 0 Then

                                    sql = "select top 1 * from dbconfig99;"
                                    Dim dtCfg3 As DataTable = SqlHelper.ExecuteDatatable(sql, CONFIG.WelraviaConnectionString)
                                    If dtCfg3 IsNot Nothing AndAlso dtCfg3.Rows.Count > 0 Then

                                        With dtCfg3.Rows(0)
                                            Dim strMessage As String = $"Estimado Cliente: Por medio del presente, le hacemos llegar el registro de su reporte. Reporte No. [{num_doc}] para [{Cliente}] Asunto [{Asunto}] Asignado a:[{Asignadoa}] "
                                            Dim strSubject As String = $"Ticket {num_doc} Terminado"
                                            ' Splitting on ";" turns "a;b" into two recipients. A
                                            ' trailing semicolon leaves an empty last entry, which
                                            ' is passed on unchanged.
                                            Dim sEmailAddrTo As String() = Email.Split(";"c)
                                            CLS_Email.SendEmailMessage(
                                                .Item("SmtpServer"),
                                                .Item("SmtpPort"),
                                                .Item("SmtpLogin"),
                                                .Item("SmtpPass"),
                                                .Item("SmtpLogin"),
                                                "Minetra Clientes",
                                                sEmailAddrTo,
                                                strSubject,
                                                strMessage)
                                        End With
                                    End If
                                End If
                            End If
                        End If

                    End If
                End With
            End If
            ' As in the project email, an exception shows a message and the function then returns
            ' the default False.
            Return True
        Catch ex As Exception
            MessageBox.Show($"xBook: {ex.Message}")
        End Try
    End Function

End Class
