' Validates inventory and purchasing documents before they are saved. It reads the form's detail
' grid and header fields through late binding, and when a rule fails it shows a message and
' returns False. Some inventory entries carry a purchase order and have a type matching the
' configured EDI or EC ids. For these, the inventory check also reconciles received quantities
' against the order's pending amounts, saves the order with a new status and prunes zero-quantity
' lines from the grid before accepting. Both checks read their type ids from the first row of a
' general configuration book loaded as document 1. Any exception reaching the outer handler is
' shown and ends in a False result.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports CLS_Book = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
Imports CLS_Book_Document = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

Partial Public Class BookEventHandlers

    ''' <summary>
    ''' Takes the form as Object, so dgvdetail, objDocumentUI and txtnumdoc are resolved at run
    ''' time. If a member is missing on the passed form, the outer Catch reports the exception and
    ''' the function returns the Boolean default False. A True result comes either from the
    ''' purchase-order branch, which returns early and skips the price checks, or from the per-row
    ''' checks at the end.
    ''' </summary>
    Public Shared Function InventValidDocument(ByVal eBookForm As Object) As Boolean

        Try
            Dim objDetalle As DataGridView = DirectCast(eBookForm.dgvdetail, DataGridView)

            'validar que tenga capttura el detalle
            If objDetalle.RowCount <= 1 Then
                ' Any grid with one row or fewer is rejected here, so a document needs at least
                ' two grid rows to get past this point.
                MessageBox.Show("El documento no puede ser guardado sin haber capturado un detalle.")
                Return False
            End If

            ' The purchase order is trimmed for length tests and messages. A copy with each single
            ' quote doubled is made for embedding inside the SQL string literals below.
            Dim strOrdenCompra As String = eBookForm.objDocumentUI.GetFieldValue("OrdendeCompra").ToString.Trim
            Dim strOrdenCompraSql As String = strOrdenCompra.Replace("'", "''")
            Dim sSQL As String = ""

            ' Settings come from the first header row of the inventory configuration book, opened
            ' as document number 1. When no row loads, the whole purchase-order block is skipped
            ' and only the per-row checks run.
            Dim setting As New CLS_Book_Document(New CLS_Book().GetBook("INV_Config_General"))
            setting.SetNumDocto(1)
            ' The document type text is converted to Integer on assignment; non-numeric text
            ' throws and ends in the outer Catch.
            Dim idtipo As Integer = eBookForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim

            If setting.dtEnc IsNot Nothing AndAlso setting.dtEnc.Rows.Count > 0 Then
                ' Only types equal to the configured ID_EDI or ID_EC values are tied to a purchase
                ' order, and the comparison is made on the text form of the id.
                If idtipo.ToString() = setting.dtEnc.Rows(0)("ID_EDI") OrElse idtipo.ToString() = setting.dtEnc.Rows(0)("ID_EC") Then
                    Dim tblHeader As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("COM_DocumentoGeneral")
                    ' Without a purchase order, or without a header table name for the purchasing
                    ' book, the code falls through to the per-row checks.
                    If strOrdenCompra.Length > 0 AndAlso Not String.IsNullOrEmpty(tblHeader) Then
                        ' Finds non-cancelled purchasing headers with this order number. Only the
                        ' first matching row is used below, both for its num_doc and for its
                        ' Estatus.
                        Dim dsComprabook As New CLS_BookDataset("COM_DocumentoGeneral", "ordendecompra='" & strOrdenCompraSql & "' and estatus<> 'C'")
                        Dim docOrdenCompra As New CLS_Book_Document(New CLS_Book().GetBook("COM_DocumentoGeneral"))

                        If dsComprabook.HeaderTable IsNot Nothing AndAlso dsComprabook.HeaderTable.Rows.Count > 0 Then
                            ' Loads the full purchase order, header and detail, so that its dtDet
                            ' pending quantities can be adjusted and saved.
                            docOrdenCompra.SetNumDocto(dsComprabook.HeaderTable.Rows(0)("num_doc"))
                            Dim intNumDoc As Integer
                            ' intNumDoc stays 0 when the number box is blank, which marks a
                            ' document not yet saved; a non-numeric entry throws.
                            If eBookForm.txtnumdoc.text.trim <> String.Empty Then
                                intNumDoc = Convert.ToInt32(eBookForm.txtnumdoc.text.trim)
                            End If

                            ' Counts non-cancelled inventory headers already linked to this order;
                            ' num_doc>0 limits the count to numbered documents.
                            sSQL = $"select count(*) from INV_DocumentoGeneralENC where num_doc>0 and OrdendeCompra='{strOrdenCompraSql}' and isnull(OrdendeCompra,'')<>'' and Estatus <> 'C';"

                            Dim numcount = 0
                            ' The count only chooses between the two branches below; the linked
                            ' document numbers themselves are read by the next query.
                            numcount = CInt(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                            If numcount > 0 Then
                                sSQL = $"select num_doc from INV_DocumentoGeneralENC where num_doc>0 and OrdendeCompra='{strOrdenCompraSql}' and isnull(OrdendeCompra,'')<>'' and Estatus <> 'C';"
                                Dim dt As New DataTable

                                dt = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                                ' existe becomes True when the document being edited is itself one
                                ' of those already linked to the order, so re-saving it is not
                                ' treated as a second capture.
                                Dim existe As Boolean = False
                                Dim documento As Integer = 0
                                For Each dr As DataRow In dt.Rows
                                    If dr("num_doc") = intNumDoc Then
                                        existe = True
                                        documento = dr("num_doc")
                                    End If
                                Next

                                ' Status A blocks a new link unless this document is one of the
                                ' linked ones. When it is, or when the status is none of A, N or
                                ' F, control drops past this If to the per-row checks.
                                If dsComprabook.HeaderTable.Rows(0)("Estatus") = "A" Then
                                    If Not existe Then
                                        MsgBox("La orden de compra " & strOrdenCompra & " ya ha sido capturado en otro documento de entrada")
                                        Return False
                                    End If

                                ElseIf dsComprabook.HeaderTable.Rows(0)("Estatus") = "N" OrElse
                                    dsComprabook.HeaderTable.Rows(0)("Estatus") = "F" Then
                                    ' Copies the grid into a local table whose columns have no
                                    ' declared type, so values are held as text and read back
                                    ' through ToString and CDbl.
                                    Dim dtDetalle As New DataTable

                                    dtDetalle.Columns.Add("Codigo")
                                    dtDetalle.Columns.Add("Cantidad")
                                    dtDetalle.Columns.Add("Faltante")
                                    dtDetalle.Columns.Add("Precio")
                                    dtDetalle.Columns.Add("ValorIVA")
                                    dtDetalle.Columns.Add("ValorIEPS")
                                    dtDetalle.Columns.Add("PorcIVA")
                                    dtDetalle.Columns.Add("PorcIEPS")
                                    dtDetalle.Columns.Add("Subtotal")


                                    For i As Integer = 0 To objDetalle.Rows.Count - 1
                                        dtDetalle.Rows.Add(objDetalle.Rows(i).Cells("Codigo").Value,
                                                            objDetalle.Rows(i).Cells("Cantidad").Value,
                                                            0,
                                                            objDetalle.Rows(i).Cells("PrecioUnitario").Value,
                                                            objDetalle.Rows(i).Cells("ValorIVA").Value,
                                                            objDetalle.Rows(i).Cells("ValorIEPS").Value,
                                                            objDetalle.Rows(i).Cells("PorcIVA").Value,
                                                            objDetalle.Rows(i).Cells("PorcIEPS").Value,
                                                            objDetalle.Rows(i).Cells("SubTotal").Value)
                                    Next

                                    ' For each captured line, every order detail with the same
                                    ' Codigo is adjusted, so duplicate codes on either side are
                                    ' each applied in turn. With a pending quantity left,
                                    ' CantFaltante drops by the captured amount: pending 4 and
                                    ' captured 3 leaves 1, while captured 6 gives -2, which is
                                    ' clamped to 0.
                                    For Each drD As DataRow In dtDetalle.Rows
                                        For Each drDet As DataRow In docOrdenCompra.dtDet.Rows
                                            If drDet("Codigo") = drD("Codigo").ToString() Then
                                                If drDet("CantFaltante") > 0 Then

                                                    ' When editing a saved document, the quantity it
                                                    ' already recorded for this code is added back first
                                                    ' so it is not subtracted twice. For example,
                                                    ' pending 4, previously 3 and now 5 gives 4 + 3 - 5
                                                    ' = 2.
                                                    If intNumDoc <> 0 Then
                                                        sSQL = $"select DD.Cantidad from INV_DocumentoGeneralDET DD INNER JOIN INV_DocumentoGeneralENC DG ON DD.CVE_ENC=DG.CVE_ENC where DG.num_doc={intNumDoc} and DD.Codigo='{drDet("Codigo").ToString().Replace("'", "''")}' and isnull(DG.OrdendeCompra,'')<>'' and DG.Estatus <> 'C';"
                                                        Dim numcant As Double = 0
                                                        numcant = CDbl(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(sSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))

                                                        drDet("CantFaltante") = drDet("CantFaltante") + numcant - CDbl(drD("Cantidad").ToString())

                                                    Else

                                                        drDet("CantFaltante") = drDet("CantFaltante") - CDbl(drD("Cantidad").ToString())
                                                    End If


                                                    If drDet("CantFaltante") < 0 Then drDet("CantFaltante") = 0
                                                    ' The local line quantity becomes the captured
                                                    ' amount minus what is still pending; in the pending
                                                    ' 4, captured 3 example it becomes 3 - 1 = 2.
                                                    drD("Cantidad") = CDbl(drD("Cantidad").ToString()) - drDet("CantFaltante")
                                                Else
                                                    ' With nothing pending, the pending amount is
                                                    ' recomputed from the ordered Cantidad. Ordered 10
                                                    ' and captured 7 gives 3 pending, and the local line
                                                    ' becomes 7 - 10 = -3.
                                                    drDet("CantFaltante") = drDet("Cantidad") - CDbl(drD("Cantidad").ToString())

                                                    If drDet("CantFaltante") < 0 Then drDet("CantFaltante") = 0
                                                    drD("Cantidad") = CDbl(drD("Cantidad").ToString()) - drDet("Cantidad")
                                                End If
                                            End If
                                        Next
                                    Next

                                    ' Any order line still pending after reconciliation marks the
                                    ' order as partially received.
                                    Dim FueFaltante As Boolean = False
                                    For Each dr As DataRow In docOrdenCompra.dtDet.Rows
                                        If dr("CantFaltante") > 0 Then
                                            FueFaltante = True
                                        End If
                                    Next


                                    ' Status F with FueFaltante S keeps the order open for later
                                    ' entries. Status A marks it fully received, which the status
                                    ' A check above then uses to refuse links from other
                                    ' documents.
                                    If FueFaltante Then
                                        Dim numsave = 0
                                        docOrdenCompra.dtEnc.Rows(0)("Estatus") = "F"
                                        docOrdenCompra.dtEnc.Rows(0)("FueFaltante") = "S"
                                        numsave = docOrdenCompra.Save()
                                    Else
                                        Dim numsave = 0
                                        docOrdenCompra.dtEnc.Rows(0)("Estatus") = "A"
                                        numsave = docOrdenCompra.Save()
                                    End If

                                    Dim infoTable As DataTable
                                    Dim infoRows As DataRow()

                                    ' The grid's DataSource is used as a DataTable. Rows of that
                                    ' bound table whose Cantidad is zero or less are deleted,
                                    ' working over a snapshot array of current rows so the
                                    ' deletions do not disturb the iteration.
                                    infoTable = objDetalle.DataSource
                                    infoRows = infoTable.Select("", "", DataViewRowState.CurrentRows)
                                    If infoRows IsNot Nothing AndAlso infoRows.Length > 0 Then
                                        For Each _fila As DataRow In infoRows
                                            If _fila("Cantidad") <= 0 Then _fila.Delete()
                                        Next
                                    End If
                                    ' Returns before the unit and price checks at the end of the
                                    ' function.
                                    Return True

                                End If ' dsComprabook.HeaderTable.Rows(0)("Estatus") = "N"

                            Else
                                ' With no inventory document yet linked to the order,
                                ' reconciliation runs only for a new document. An already numbered
                                ' document skips it but still returns True.
                                If (intNumDoc = 0) Then
                                    Dim dtDetalle As New DataTable

                                    dtDetalle.Columns.Add("Codigo")
                                    dtDetalle.Columns.Add("Cantidad")
                                    dtDetalle.Columns.Add("Faltante")
                                    dtDetalle.Columns.Add("Precio")
                                    dtDetalle.Columns.Add("ValorIVA")
                                    dtDetalle.Columns.Add("ValorIEPS")
                                    dtDetalle.Columns.Add("PorcIVA")
                                    dtDetalle.Columns.Add("PorcIEPS")
                                    dtDetalle.Columns.Add("Subtotal")


                                    For i As Integer = 0 To objDetalle.Rows.Count - 1
                                        dtDetalle.Rows.Add(objDetalle.Rows(i).Cells("Codigo").Value,
                                                            objDetalle.Rows(i).Cells("Cantidad").Value,
                                                            0,
                                                            objDetalle.Rows(i).Cells("PrecioUnitario").Value,
                                                            objDetalle.Rows(i).Cells("ValorIVA").Value,
                                                            objDetalle.Rows(i).Cells("ValorIEPS").Value,
                                                            objDetalle.Rows(i).Cells("PorcIVA").Value,
                                                            objDetalle.Rows(i).Cells("PorcIEPS").Value,
                                                            objDetalle.Rows(i).Cells("SubTotal").Value)
                                    Next

                                    ' Same matching as the branch above, without adding back
                                    ' earlier quantities, since nothing has been recorded against
                                    ' the order yet.
                                    For Each drD As DataRow In dtDetalle.Rows
                                        For Each drDet As DataRow In docOrdenCompra.dtDet.Rows
                                            If drDet("Codigo") = drD("Codigo").ToString() Then
                                                If drDet("CantFaltante") > 0 Then
                                                    drDet("CantFaltante") = drDet("CantFaltante") - CDbl(drD("Cantidad").ToString())
                                                    If drDet("CantFaltante") < 0 Then drDet("CantFaltante") = 0
                                                    drD("Cantidad") = CDbl(drD("Cantidad").ToString()) - drDet("CantFaltante")
                                                Else
                                                    drDet("CantFaltante") = drDet("Cantidad") - CDbl(drD("Cantidad").ToString())
                                                    If drDet("CantFaltante") < 0 Then drDet("CantFaltante") = 0
                                                    drD("Cantidad") = CDbl(drD("Cantidad").ToString()) - drDet("Cantidad")
                                                End If
                                            End If
                                        Next
                                    Next

                                    Dim FueFaltante As Boolean = False
                                    For Each dr As DataRow In docOrdenCompra.dtDet.Rows
                                        If dr("CantFaltante") > 0 Then
                                            FueFaltante = True
                                        End If
                                    Next

                                    ' The order status is set and saved exactly as in the branch
                                    ' above.
                                    If FueFaltante Then
                                        Dim numsave = 0
                                        docOrdenCompra.dtEnc.Rows(0)("Estatus") = "F"
                                        docOrdenCompra.dtEnc.Rows(0)("FueFaltante") = "S"
                                        numsave = docOrdenCompra.Save()
                                    Else
                                        Dim numsave = 0
                                        docOrdenCompra.dtEnc.Rows(0)("Estatus") = "A"
                                        numsave = docOrdenCompra.Save()
                                    End If

                                    Dim infoTable As DataTable
                                    Dim infoRows As DataRow()

                                    infoTable = objDetalle.DataSource
                                    infoRows = infoTable.Select("", "", DataViewRowState.CurrentRows)
                                    If infoRows IsNot Nothing AndAlso infoRows.Length > 0 Then
                                        For Each _fila As DataRow In infoRows
                                            If _fila("Cantidad") <= 0 Then _fila.Delete()
                                        Next
                                    End If

                                End If
                                ' Both cases in this branch return True and bypass the per-row
                                ' checks.
                                Return True

                            End If


                        End If  'dsComprabook.HeaderTable IsNot Nothing AndAlso dsComprabook.HeaderTable.Rows.Count > 0
                    End If 'tblHeader
                End If 'idtipo.ToString() = setting.dtEnc.Rows(0)("ID_EDI") OrElse idtipo.ToString() = setting.dtEnc.Rows(0)("ID_EC")

            End If 'setting.dtEnc IsNot Nothing AndAlso setting.dtEnc.Rows.Count > 0


            Dim tblDetalle As DataTable
            Dim filasDetalle As DataRow()
            Dim PrecioUnitario As Double
            Dim Articulo As String

            ' These per-row checks are reached when no purchase-order branch returned; the
            ' CurrentRows filter leaves out deleted rows.
            tblDetalle = objDetalle.DataSource
            filasDetalle = tblDetalle.Select("", "", DataViewRowState.CurrentRows)
            If filasDetalle IsNot Nothing AndAlso filasDetalle.Length > 0 Then
                For Each _fila As DataRow In filasDetalle
                    ' The unit check receives the whole form and grid, not the current row, and is
                    ' repeated once per row; a False result stops validation.
                    If Not xBook.Inventarios_ValidaUnidadSalida(eBookForm, objDetalle) Then
                        Return False
                    End If

                    Articulo = _fila("Codigo").ToString()

                    'PrecioUnitario 
                    Try
                        ' A price that cannot convert, such as DBNull or non-numeric text, is
                        ' treated as 0 and rejected with the article code.
                        PrecioUnitario = CDbl(_fila("PrecioUnitario"))
                    Catch ex As Exception
                        PrecioUnitario = 0
                    End Try
                    If PrecioUnitario = 0 Then
                        MessageBox.Show($"El Precio Unitario del artículo {Articulo} esta en 0 favor de capturarlo.")
                        Return False
                    End If


                Next
            End If

            ' Reached when every current row passed, or when the bound table had no current rows.
            Return True

        Catch ex As Exception
            MessageBox.Show($"InventValidDocument: {ex.Message}")
        End Try

    End Function

    ''' <summary>
    ''' Takes the form as Object, like the inventory check, and applies checks chosen by document
    ''' type against the purchasing configuration. It returns False on the first failure and on any
    ''' exception.
    ''' </summary>
    Public Shared Function ComprasValidDocument(ByVal eBookForm As Object) As Boolean

        Try
            Dim objDetalle As DataGridView = DirectCast(eBookForm.dgvdetail, DataGridView)

            'validar que tenga capttura el detalle
            If objDetalle.RowCount <= 1 Then
                ' Zero rows are rejected. A single row is rejected only when its Codigo cell
                ' equals the empty string, so one filled row passes here, unlike in the inventory
                ' check.
                If objDetalle.RowCount = 1 Then
                    If String.Empty = objDetalle.Rows(0).Cells("Codigo").Value Then
                        MessageBox.Show("El documento no puede ser guardado sin haber capturado un detalle.")
                        Return False
                    End If
                Else
                    MessageBox.Show("El documento no puede ser guardado sin haber capturado un detalle.")
                    Return False
                End If

            End If

            ' Settings are the first header row of the purchasing configuration book, opened as
            ' document 1; if none loads, no type checks run and True is returned.
            Dim setting As New CLS_Book_Document(New CLS_Book().GetBook("COM_Config_General"))
            setting.SetNumDocto(1)
            Dim idtipo As Integer = eBookForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            ' DoctoOrigen is kept as text and is compared with "0" in the ID_RC branch.
            Dim ifc As String = eBookForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim
            If setting.dtEnc IsNot Nothing AndAlso setting.dtEnc.Rows.Count > 0 Then
                ' The three type checks are separate Ifs, so a type equal to more than one
                ' configured id runs each matching check.
                If idtipo.ToString() = setting.dtEnc.Rows(0)("ID_OC") Then
                    Dim DT As DataTable
                    Dim DR As DataRow()
                    Dim PrecioUnitario As Double
                    Dim Articulo As String

                    DT = objDetalle.DataSource
                    DR = DT.Select("", "", DataViewRowState.CurrentRows)

                    If DR IsNot Nothing AndAlso DR.Length > 0 Then

                        ' For purchase orders every current row needs a nonzero unit price; a
                        ' conversion failure counts as 0.
                        For Each _fila As DataRow In DR
                            Articulo = _fila("Codigo").ToString()
                            'PrecioUnitario 
                            Try
                                PrecioUnitario = CDbl(_fila("PrecioUnitario"))
                            Catch ex As Exception
                                PrecioUnitario = 0
                            End Try
                            If PrecioUnitario = 0 Then
                                MessageBox.Show($"El Precio Unitario del artículo {Articulo} esta en 0 favor de capturarlo.")
                                Return False
                            End If
                        Next
                    End If
                End If

                If idtipo.ToString() = setting.dtEnc.Rows(0)("ID_REQ") Then
                    ' The requisition check runs only while the CantSurtir column is shown in the
                    ' grid.
                    If objDetalle.Columns("CantSurtir").Visible = True Then

                        Dim DT As DataTable
                        Dim DR As DataRow()
                        Dim Cantidad As Double
                        Dim CantSurtir As Double
                        Dim Existencia As Double
                        Dim Articulo As String

                        DT = objDetalle.DataSource
                        DR = DT.Select("", "", DataViewRowState.CurrentRows)

                        If DR IsNot Nothing AndAlso DR.Length > 0 Then

                            For Each _fila As DataRow In DR
                                Articulo = _fila("Codigo").ToString()

                                Cantidad = CDbl(_fila("cantidad"))
                                CantSurtir = CDbl(_fila("CantSurtir"))
                                Existencia = CDbl(_fila("Existencia"))
                                ' Splits each line so that the part not supplied from stock goes
                                ' to CantReqAlmacen: cantidad 10 and CantSurtir 6 give 4.
                                ' CantReqCompra copies CantCompra and CantSalidas copies
                                ' CantSurtir. These writes happen before the stock test, so rows
                                ' handled before a failing row stay changed.
                                _fila("CantReqAlmacen") = Cantidad - CantSurtir
                                _fila("CantReqCompra") = _fila("CantCompra")
                                _fila("CantSalidas") = _fila("CantSurtir")

                                ' Supplying more than Existencia is rejected, for example
                                ' CantSurtir 9 against 8; equal amounts pass.
                                If CantSurtir > Existencia Then
                                    MsgBox("La cantidad a surtir del artículo " + Articulo + " no puede ser mayor que la existencia actual.")
                                    Return False
                                End If
                            Next
                        End If
                    End If
                End If

                If idtipo.ToString() = setting.dtEnc.Rows(0)("ID_RC") Then
                    'Valida que la cantidad a comprar no de 0
                    If objDetalle.Columns("CantAutCompra").Visible = True Then

                        ' Runs only while CantAutCompra is shown; a price is required only for
                        ' lines that name a supplier.
                        Dim DT As DataTable
                        Dim DR As DataRow()
                        Dim Articulo As String
                        Dim CantAutCompra As Double = 0
                        Dim Proveedor As Integer = 0
                        Dim PrecioUnitario As Double = 0

                        DT = objDetalle.DataSource
                        DR = DT.Select("", "", DataViewRowState.CurrentRows)

                        If DR IsNot Nothing AndAlso DR.Length > 0 Then
                            For Each _fila As DataRow In DR
                                ' When DoctoOrigen is "0", the authorized quantity overwrites
                                ' cantidad before the checks.
                                If ifc = "0" Then
                                    _fila("cantidad") = _fila("CantAutCompra")
                                End If

                                Articulo = _fila("Codigo").ToString()
                                ' Supplier and price are reset for each row, so a DBNull cell
                                ' counts as 0 rather than keeping the previous row's value.
                                Proveedor = 0
                                PrecioUnitario = 0
                                If Not IsDBNull(_fila("FolioProveedor")) Then
                                    ' The supplier folio text is converted to Integer on
                                    ' assignment; non-numeric text throws into the outer Catch.
                                    Proveedor = _fila("FolioProveedor").ToString()
                                End If
                                If Not IsDBNull(_fila("CantAutCompra")) Then
                                    CantAutCompra = _fila("CantAutCompra")
                                End If
                                If Not IsDBNull(_fila("PrecioUnitario")) Then
                                    PrecioUnitario = CDbl(_fila("PrecioUnitario").ToString())
                                End If

                                ' A line with a supplier folio above 0 and a price of 0 is
                                ' rejected; lines without a supplier may keep price 0.
                                If PrecioUnitario = 0 AndAlso Proveedor > 0 Then
                                    MsgBox("El artículo " + Articulo + " tiene proveedor definido por lo que debe tener un precio mayor a cero.")
                                    Return False
                                End If
                            Next
                        End If
                    End If
                End If

            End If

            ' Also reached when the grid has no current rows or when the type matches none of the
            ' configured ids.
            Return True

        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields the Boolean
            ' default False.
            MessageBox.Show($"ComprasValidDocument: {ex.Message}")
        End Try

    End Function


End Class
