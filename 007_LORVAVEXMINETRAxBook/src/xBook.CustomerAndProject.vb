' Shared handlers of the partial xBook class that react to an editor or field (Sender) and fill
' fields of the Book's document UI from database lookups. Most follow one path: read the sender's
' value, check it, query through SqlHelper on the system connection string, then write trimmed
' values with WriteinHeaderField. Some first find a table name by looking up an active block in
' dbMaestra. Each handler catches its own exceptions and shows them in a message box. Functions
' with no Return statement give VB's default, False.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Partial Public Class xBook


#Region "Banquetes"

    ''' <summary>
    ''' Runs DuracionEvento, RentaSalon and Totales on the same Book and sender, in that order, so
    ''' Totales runs after the other two. No value is assigned, so the result is always False.
    ''' </summary>
    Public Shared Function VillBanqEventoDuracPrecio(ByVal Book As Object, ByVal sender As Object) As Boolean
        DuracionEvento(Book, sender)
        RentaSalon(Book, sender)
        Totales(Book, sender)
    End Function

#End Region

#Region "Customers and Suppliers"

    ''' <summary>
    ''' Uses the numeric Tag of the sender's editor as a document number. It finds the table bound
    ''' to the active block 'eFact_SAAA09', reads that document's country and state columns, and
    ''' copies every returned column into the header field of the same name.
    ''' </summary>
    Public Shared Function ObtenPaisEstadoDePrefactura(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try
            Dim strID As String = CStr(Sender.Editor.Tag)

            ' An empty or non-numeric Tag ends the handler quietly before any query runs, and it
            ' returns False.
            If Not String.IsNullOrEmpty(strID) AndAlso IsNumeric(strID) Then
                Dim strSQL As String = "select m.tab_enc from dbMaestra m left outer join dbconf_bloq b on (m.cve_bloq = b.cve_bloq) where b.des_Bloq = 'eFact_SAAA09' and b.estatus = 'A';"
                ' ExecuteScalar gives the first column of the first row. When no active block
                ' matches, the name is empty and the second query is skipped.
                Dim elTable As String = CStr(SqlHelper.ExecuteScalar(strSQL, [GLOBAL].CONFIG.SystemConnectionString))
                If Not String.IsNullOrEmpty(elTable) Then
                    strSQL = String.Format("select IdCountrySF, CountrySF, IdStateSF, StateSF, IdCountryST, CountryST, IdStateSt, StateST from {0} where NUM_DOC = {1}", elTable, strID)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        ' Copies by column name, so each selected column needs a header field with
                        ' the same name. For example, IdCountrySF holding " 52 " is written as
                        ' "52".
                        For Each column As DataColumn In table.Columns
                            Book.objDocumentUI.WriteinHeaderField(column.ColumnName, table.Rows(0)(column.ColumnName).ToString().Trim)
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ObtePaisEstadoDePrefactura: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Looks up the client whose id is typed in the editor in dbenc346. It copies the client's two
    ''' account-number columns from the first matching row into header fields with the same names.
    ''' </summary>
    Public Shared Function ObtenerCuentasReferenciadas(ByVal Book As Object, ByVal Sender As Object) As Boolean

        Try
            Dim _accountingSystemId As String = CStr(Sender.Editor.text)

            ' Blank or non-numeric text skips the query, so the header fields keep whatever they
            ' held before.
            If Not String.IsNullOrEmpty(_accountingSystemId) AndAlso IsNumeric(_accountingSystemId) Then
                Dim strSQL As String = String.Format("select ClientId, NumeroSANTANDER, NumeroBANAMEX from dbenc346 where ClientId = {0}", _accountingSystemId)
                Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                    Book.objDocumentUI.WriteinHeaderField("NumeroSANTANDER", table.Rows(0)("NumeroSANTANDER").ToString().Trim)
                    Book.objDocumentUI.WriteinHeaderField("NumeroBANAMEX", table.Rows(0)("NumeroBANAMEX").ToString().Trim)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ObtenerCuentasReferenciadas: {0}", ex.Message))
        End Try
    End Function

#End Region

#Region "eProject"

    ''' <summary>
    ''' Fills IdEmpresa, RazonSocial and Descripcion from a source document. The trimmed,
    ''' upper-cased name of the sender's field chooses the table. For example, a field named
    ''' "ordServVentas" maps to dbenc135. Any field name not listed does nothing.
    ''' </summary>
    Public Shared Function GetProjectOrderDescription(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try
            If Sender Is Nothing OrElse Sender.EditValue Is Nothing OrElse String.IsNullOrEmpty(Sender.EditValue.ToString()) Then Exit Function
            ' CInt throws on non-numeric text, and the Catch below reports it. Zero or negative
            ' numbers stop at the next check.
            Dim estimateNumDoc As Integer = CInt(Sender.EditValue.ToString().Trim)

            If estimateNumDoc <= 0 Then Exit Function
            Dim lookupValue As String = CStr(Sender.Field.FieldName)
            If String.IsNullOrEmpty(lookupValue) Then Exit Function

            Select Case lookupValue.Trim.ToUpper()

                Case "ORDSERVVENTAS"
                    ' The source columns differ here: RaznSocial goes to RazonSocial and
                    ' Observaciones goes to Descripcion. DataRow lookup by "IdEmpresa" still finds
                    ' idEmpresa because column lookup falls back to case-insensitive matching.
                    Dim strSQL As String = String.Format("select idEmpresa, RaznSocial, Observaciones from dbenc135 where NUM_DOC = {0}", estimateNumDoc)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Book.objDocumentUI.WriteinHeaderField("IdEmpresa", table.Rows(0)("IdEmpresa").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("RazonSocial", table.Rows(0)("RaznSocial").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("Descripcion", table.Rows(0)("Observaciones").ToString().Trim)
                    End If

                Case "PROYECTOINTERNO"
                    Dim strSQL As String = String.Format("select Empresa, RazonSocial, Titulo from dbenc393 where NUM_DOC = {0}", estimateNumDoc)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Book.objDocumentUI.WriteinHeaderField("IdEmpresa", table.Rows(0)("Empresa").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("RazonSocial", table.Rows(0)("RazonSocial").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("Descripcion", table.Rows(0)("Titulo").ToString().Trim)
                    End If

                Case "SOPORTETECNICO"
                    Dim strSQL As String = String.Format("select Empresa, RazonSocial, Titulo from dbenc394 where NUM_DOC = {0}", estimateNumDoc)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Book.objDocumentUI.WriteinHeaderField("IdEmpresa", table.Rows(0)("Empresa").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("RazonSocial", table.Rows(0)("RazonSocial").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("Descripcion", table.Rows(0)("Titulo").ToString().Trim)
                    End If

                Case "OTROS"
                    Dim strSQL As String = String.Format("select Empresa, RazonSocial, Titulo from dbenc403 where NUM_DOC = {0}", estimateNumDoc)
                    Dim table As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.SystemConnectionString)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Book.objDocumentUI.WriteinHeaderField("IdEmpresa", table.Rows(0)("Empresa").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("RazonSocial", table.Rows(0)("RazonSocial").ToString().Trim)
                        Book.objDocumentUI.WriteinHeaderField("Descripcion", table.Rows(0)("Titulo").ToString().Trim)
                    End If

            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en GetProjectOrderDescription: {0}", ex.Message))
        End Try
    End Function

    'Facturas del Cliente.
    Public Shared Function cxcObtenerFacturasDelCliente(ByVal Book As Object, ByVal Sender As Object) As Boolean
        Try
            ' Runs only when the Book's AccountingSystemId is zero or negative. Otherwise it exits
            ' and returns False.
            If Book.AccountingSystemId > 0 Then Exit Function

            Dim CveCtaContable As String = ""
            ' With no detail UI the account stays empty, so the user gets the prompt below instead
            ' of an error.
            If Not Book.HeaderDetail_Editor.objDocumentUI_Det Is Nothing Then _
                CveCtaContable = Book.HeaderDetail_Editor.objDocumentUI_Det.GetFieldValue("cveCtaContable").ToString.Trim
            If String.IsNullOrEmpty(CveCtaContable) OrElse Not IsNumeric(CveCtaContable) Then
                MessageBox.Show("Favor de capturar una Cuenta Contable para poder ver sus Movimientos.",
                "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If

            Dim Sql As String = ""
            Dim Table As DataTable = Nothing

            Sql = "SELECT numReferencia, Cargo, Credito,"
            ' FechaDcto shows the document date for rows with a positive Cargo and the policy date
            ' otherwise. Style 106 formats it as day, abbreviated month and four-digit year.
            Sql = Sql & " CASE WHEN Cargo > 0 THEN convert(varchar,FechaDocumento,106) ELSE convert(varchar,FechaPoliza,106) END AS FechaDcto,"
            Sql = Sql & " ReferenciaMovto, CveCtaContable, NumPoliza, FechaDocumento,"
            Sql = Sql & " DBO.FNT_SEMAFOROSALDOCXCFACTURA(CVECTACONTABLE, NumReferencia) AS SALDO_PENDIENTE"
            Sql = Sql & " FROM ePoliza"
            Sql = Sql & " WHERE(CveCtaContable = '" & CveCtaContable & "')"
            Sql = Sql & " And num_Doc > 0"
            Sql = Sql & " Order by numReferencia"

            ' A Nothing result makes the Clone below throw, and the Catch reports it.
            Table = SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)

            'filtrar las que tienen saldo 
            Dim dtTmp As DataTable = Table.Clone
            ' Keeps only rows whose pending balance is more than 1 away from zero, ordered by
            ' numReferencia. So 0.75 and exactly 1 are dropped, while -3.20 is kept. The clone has
            ' the same columns but starts with no rows.
            Dim OpenItems() As DataRow = Table.Select("SALDO_PENDIENTE > 1 OR SALDO_PENDIENTE < -1", "numReferencia")
            If Not OpenItems Is Nothing AndAlso OpenItems.Count > 0 Then
                For Each fila As DataRow In OpenItems
                    dtTmp.ImportRow(fila)
                Next
            End If

            Dim FraRow As DataRow
            FraRow = Funciones.ayudaF4x__CxC(dtTmp, "", "Movimientos de la Cuenta", True, _
                dtTmp.Columns("numReferencia").ColumnName, "Num.Ref", _
                dtTmp.Columns("FechaDcto").ColumnName, "Fha.Docto", _
                dtTmp.Columns("Cargo").ColumnName, "$ Cargos", _
                dtTmp.Columns("Credito").ColumnName, "$ Créditos", _
                dtTmp.Columns("ReferenciaMovto").ColumnName, "Referencia", "", "")

            ' Nothing means no row came back from the selection list, and the detail fields are
            ' left as they were.
            If Not FraRow Is Nothing Then
                ' Writes the raw FechaDocumento value, not the formatted FechaDcto shown in the
                ' list.
                Book.HeaderDetail_Editor.objDocumentUI_Det.WriteinHeaderField("NumReferencia", FraRow.Item("numReferencia").ToString.Trim)
                Book.HeaderDetail_Editor.objDocumentUI_Det.WriteinHeaderField("FechaDocumento", FraRow.Item("FechaDocumento").ToString.Trim)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("cxcObtenerFacturasDelCliente: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Assigns the next Minetra registration number to an empty editor. It reads the counter from
    ''' the table bound to the active 'iProjectVariables' block and advances it. Returns True on
    ''' every path except an exception, which yields False.
    ''' </summary>
    Private Shared Function MinetraMatricula(Book As Object, Sender As Object) As Boolean
        Try
            ' An editor that already has text keeps its value, and no number is used up.
            If Sender IsNot Nothing AndAlso Sender.Editor.Text IsNot Nothing AndAlso Not String.IsNullOrEmpty(Sender.Editor.Text.ToString()) Then Return True

            Dim TableName As String = "select m.tab_enc from dbMaestra m left outer join dbconf_bloq b on (m.cve_bloq = b.cve_bloq) where b.des_Bloq = 'iProjectVariables' and b.estatus = 'A';"
            TableName = CStr(SqlHelper.ExecuteScalar(TableName, [GLOBAL].CONFIG.SystemConnectionString))
            If String.IsNullOrEmpty(TableName) Then
                MsgBox("No encuentro book: iProjectVariables")
                Return True
            End If

            Dim Cmd As String = ""
            Dim Table As DataTable = Nothing
            Cmd = ""
            Cmd = "SELECT *"
            Cmd = Cmd & " FROM " & TableName
            Cmd = Cmd & " WHERE (ProgramName = 'Minetra') AND (SectionName = 'Minetra') AND (VariableName = 'Matricula')"
            Cmd = Cmd & " And num_Doc > 0"
            Dim SelectCmd As String = Cmd
            Table = SqlHelper.ExecuteDatatable(Cmd, [GLOBAL].CONFIG.SystemConnectionString)

            If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then

                Dim NumValue As String = ""
                Dim Actualizado As Boolean = False

                ' Tries to update until the row-count check confirms the stored value was still
                ' the one read. Example: it reads "1041", but another session has already stored
                ' 1042, so 0 rows change. The table is read again, the next pass stores 1043, and
                ' this editor gets "1042".
                Do
                    NumValue = Table.Rows(0)("TextoValue").ToString.Trim
                    ' The stored value is raised by one only if it still holds the value just read,
                    ' and the editor then gets that value, so the table always holds the next
                    ' number to hand out.

                    'Incremento Numero.
                    Cmd = ""
                    Cmd = "UPDATE " & TableName
                    ' The addition runs before the concatenation, so "1041" is stored as '1042'. A
                    ' non-numeric TextoValue throws here before the editor gets the value, and
                    ' the counter is not advanced.
                    Cmd = Cmd & " SET TextoValue = '" & CDbl(NumValue) + 1 & "'"
                    Cmd = Cmd & " WHERE (ProgramName = 'Minetra') AND (SectionName = 'Minetra') AND (VariableName = 'Matricula')"
                    Cmd = Cmd & " And num_Doc > 0"
                    Dim Incremento As New SqlClient.SqlCommand(Cmd & " AND TextoValue = @TextoValue; SELECT @@ROWCOUNT")
                    ' Compares against the raw cell just read, not the trimmed NumValue, so the
                    ' guard matches the stored text exactly.
                    Incremento.Parameters.AddWithValue("@TextoValue", Table.Rows(0)("TextoValue"))
                    Actualizado = CInt(SqlHelper.ExecuteScalar(Incremento, [GLOBAL].CONFIG.SystemConnectionString)) > 0
                    ' If the reread returns no rows, Rows(0) on the next pass throws and the Catch
                    ' reports it.
                    If Not Actualizado Then Table = SqlHelper.ExecuteDatatable(SelectCmd, [GLOBAL].CONFIG.SystemConnectionString)
                Loop Until Actualizado

                ' Gives the editor the value read before the increment.
                Sender.Editor.Text = NumValue

            Else
                MsgBox("No encuentro variable 'Matricula' en book iProjectVariables")
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("MinetraMatricula: " & ex.Message)
        End Try

    End Function


#End Region

#Region "Inventarios"

    ''' <summary>
    ''' Replaces the rows of the form's detail grid with the lines of an inventory document whose
    ''' number the user typed in DocEntada. It fills each new line with stock on hand and an average
    ''' cost from the eProduct record. It returns True when the load finishes or the user declines,
    ''' and False when the number can't be parsed.
    ''' </summary>
    Private Shared Function Inventarios_ValidaEntradaTraspaso(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean

        ' The cast runs outside the Try, so a form without a DataGridView in dgvdetail throws to
        ' the caller.
        Dim dgvDetail As DataGridView = CType(ClientForm.dgvdetail, DataGridView)

        Try
            Dim book As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
            Dim BkEntrada As New CLS_Book_Document(book.GetBook("INV_Config_General"))

            ' Document 1 of INV_Config_General supplies ID_EC, which is used below as the
            ' TipodeDocumento filter.
            BkEntrada.SetNumDocto(1)
            Dim documentoEntrada As String = ClientForm.objDocumentUI.GetFieldValue("DocEntada").ToString.Trim

            If documentoEntrada.Trim <> "" Then
                Dim respMsg As MsgBoxResult = MsgBox(String.Format("Desa Cargar los registros del documento: {0} S/N?", documentoEntrada.Trim), MsgBoxStyle.YesNo)
                ' Answering No leaves the grid untouched and returns True.
                If respMsg = MsgBoxResult.Yes Then
                    Dim numDocumento As Long
                    ' Parses with the invariant culture and integer style only, so "12.0" or
                    ' "1,200" is rejected.
                    If Not Long.TryParse(documentoEntrada.Trim, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, numDocumento) Then
                        MsgBox(String.Format("Inventarios_ValidaEntradaTraspaso. Error : {0} ", "Documento no valido"))
                        Return False
                    End If
                    Dim BkDataEntrada As New CLS_BookDataset("INV_DocumentoGeneral", String.Format("{0}={1} AND {2}={3}", "Documento", numDocumento.ToString(System.Globalization.CultureInfo.InvariantCulture), "TipodeDocumento", BkEntrada.dtEnc.Rows(0)("ID_EC")))
                    Dim bkEntradaDoc As New CLS_Book_Document(book.GetBook("INV_DocumentoGeneral"))

                    ' Uses the first matching header. If none matches, Rows(0) throws and the
                    ' Catch reports it.
                    bkEntradaDoc.SetNumDocto(CInt(BkDataEntrada.HeaderTable.Rows(0)("num_doc")))

                    Dim table As DataTable = dgvDetail.DataSource
                    ' Only current rows are collected before any deletion, so deleting them
                    ' doesn't disturb the loop. Rows added since the last accept are removed
                    ' outright, and the others are marked deleted.
                    Dim selectedRows() As DataRow = table.Select("", "", DataViewRowState.CurrentRows)

                    If selectedRows IsNot Nothing AndAlso selectedRows.Length > 0 Then
                        For Each fila As DataRow In selectedRows
                            fila.Delete()
                        Next
                    End If

                    For Each filaEntrada As DataRow In bkEntradaDoc.dtDet.Rows
                        Dim newRow As DataRow = table.NewRow

                        newRow("Unidades") = filaEntrada("Cantidad")
                        newRow("Articulo") = filaEntrada("Codigo")
                        newRow("Descripcion") = filaEntrada("Descripcion")

                        ' Single quotes in the code are doubled so the filter expression stays
                        ' valid.
                        Dim BDProducto As New CLS_BookDataset("eProduct", String.Format("{0}='{1}'", "Clave", filaEntrada("Codigo").ToString().Replace("'", "''")))
                        ' Assumes the product exists. A missing product throws, and rows added
                        ' before it stay in the grid.
                        newRow("Existencia") = BDProducto.HeaderTable.Rows(0)("Exis_TeorU")
                        Dim precio As Double = 0
                        ' Average cost is cost-on-hand divided by units-on-hand, rounded to 5
                        ' decimals, and 0 when units are not positive. For example, 1500 / 400
                        ' gives 3.75, and 1000 / 3 gives 333.33333.
                        If BDProducto.HeaderTable.Rows(0)("Exis_TeorU") > 0 Then
                            precio = Math.Round(BDProducto.HeaderTable.Rows(0)("Exis_TeorC") / BDProducto.HeaderTable.Rows(0)("Exis_TeorU"), 5)
                        End If
                        newRow("PrecioPromedio") = precio
                        table.Rows.Add(newRow)
                    Next
                End If

            End If
            Return True

        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaEntradaTraspaso. Error : {0} ", ex.Message))
        End Try
    End Function
#End Region

End Class
