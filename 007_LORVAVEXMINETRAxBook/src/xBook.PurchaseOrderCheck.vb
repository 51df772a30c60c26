' Checks whether the purchase order typed into an inventory entry header may be used, then fills
' that entry's header and detail from the matching purchasing document. The function reads the
' form through members it looks up at run time (objDocumentUI, txtnumdoc, dgvdetail). It runs SQL
' through SqlHelper and loads purchasing documents through CLS_Book_Document. It returns True to
' let capture continue and False to stop it, and several early exits return True when the check
' does not apply. After filling the detail grid it rebuilds three header totals and only then
' calls Inventarios_ValidaTotalesEnc, so that call depends on the grid already being complete.
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BASIC
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer


Partial Public Class xBook

#Region "Rutinas particulares de ProLorvavex"

    ''' <summary>
    ''' Funcion que valida que una orden de compra del cliente pueda ser usada 
    ''' </summary>
    Private Shared Function Compras_ValidaOrdenCompra(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean

        ' One query string is reused for every SQL statement below, each built with String.Format;
        ' text values have single quotes doubled before they are placed in the string.
        Dim strSQL As String = ""
        Dim dgv As New DataGridView
        ' ClientForm is typed Object, so dgvdetail and every other member used on it is found at
        ' run time. A form missing one of them throws, and the Catch turns that into a message and
        ' a False result. The new grid created above is replaced at once by the form's grid.
        dgv = ClientForm.dgvdetail

        ' Holds an entry number at first and later the purchasing document number whose header and
        ' detail are copied.
        Dim intNumDocs As Integer = 0
        Dim EstatusODC As New DataTable
        Dim EstatusEnt As String = ""
        Dim odcDatos As New DataTable
        Dim capturaEntrada As New DataTable
        Dim ImporteCtaGasto As New DataTable

        Try
            '---------------- Determina si maneja OrdenCompra -----------------

            strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'COM_DocumentoGeneral' and bloq.estatus = 'A' and bloq.fol_init > 0;"
            ' This query finds the header table of the active COM_DocumentoGeneral block that has
            ' a starting folio above zero.
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
            ' With no such block, or one with an empty header table, purchase-order checking does
            ' not apply and capture goes on.
            If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse dt.Rows(0)("TAB_ENC").ToString.Trim = String.Empty Then
                Return True
            End If

            '---------------- Halla el documento configurado para Orden de Pedido -----------------

            Dim xConfig As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("INV_Config_General"))
            ' Document 1 of INV_Config_General supplies the ID_EC and ID_EDI document types
            ' compared below.
            xConfig.SetNumDocto(1)

            Dim strTipoDoc As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString().Trim()
            ' A type that is empty or "0" counts as not chosen yet; the user is warned but capture
            ' is not blocked.
            If strTipoDoc = "" Or strTipoDoc = "0" Then
                MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return True
            End If
            ' Only entries whose type equals the configured ID_EC or ID_EDI are checked. The empty
            ' Then branch lets those fall through, and every other type returns True.
            If xConfig.dtEnc.Rows(0).Item("ID_EC") = strTipoDoc Or xConfig.dtEnc.Rows(0).Item("ID_EDI") = strTipoDoc Then
            Else
                Return True
            End If

            Dim strOrdenCompra As String = ClientForm.objDocumentUI.GetFieldValue("OrdendeCompra").ToString().Trim()

            ' An empty order number skips all checks and reaches the final Return True.
            If strOrdenCompra <> "" AndAlso strOrdenCompra <> String.Empty Then

                'Si la etiqueta no manda la entrada 
                Dim odcNumeroEntrada As Integer = 0

                'Si se indico un numero de documento
                If ClientForm.txtnumdoc.text.trim <> String.Empty Then

                    Dim tblEntrada As New DataTable

                    ' A document number that is not numeric makes Convert.ToInt32 throw, which
                    ' ends in the Catch with a False result.
                    odcNumeroEntrada = Convert.ToInt32(ClientForm.txtnumdoc.text.trim())

                    strSQL = String.Format("select isnull(ordendecompra,'') from INV_DocumentoGeneralENC where num_doc= {0}", odcNumeroEntrada)

                    tblEntrada = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                    If tblEntrada IsNot Nothing AndAlso tblEntrada.Rows.Count > 0 Then
                        ' The header field is overwritten with the order stored on that entry
                        ' before the comparison, while strOrdenCompra keeps the typed value. For
                        ' example, stored "A1" and typed "B2" leave "A1" in the field, show the
                        ' message and return False.
                        ClientForm.objDocumentUI.WriteinHeaderField("OrdendeCompra", tblEntrada.Rows(0)(0).ToString)

                        'Habrá una orden de compra relacionada
                        If tblEntrada.Rows(0)(0).ToString <> strOrdenCompra Then
                            MsgBox("Imposible usar orden de compra diferente a " & tblEntrada.Rows(0)(0).ToString)
                            Return False
                        End If

                        ' A matching order returns True without loading the purchasing document.
                        ' If the entry number is not found, control falls through to the
                        ' purchasing lookup below.
                        If tblEntrada.Rows(0)(0).ToString = strOrdenCompra Then
                            Return True
                        End If


                    End If

                Else
                    'Si no capturaron un numero de documento, buscamos entradas de la orden que no esten cerradas o facturadas
                    strSQL = String.Format("select num_doc from INV_DocumentoGeneralENC where OrdenDeCompra = '{0}' and num_doc > 0 and estatus <>'C' and Estatus <> 'F'", strOrdenCompra.ToString.Replace("'", "''"))

                    ' ExecuteScalar gives only the first num_doc. A value above zero means an
                    ' entry that is neither closed nor invoiced already uses this order.
                    intNumDocs = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)
                    If intNumDocs > 0 Then
                        ' Counts purchasing documents for the order whose status is not 'C' or
                        ' 'F'.
                        strSQL = String.Format("select isnull(count(*),0) from COM_DocumentoGeneralENC where OrdenDeCompra = '{0}' and isnull(OrdenDeCompra,'') <> '' and Estatus <> 'C' and Estatus <> 'F' ", strOrdenCompra.Replace("'", "''"))
                        Dim NumDocsEntradas As Integer = 0
                        NumDocsEntradas = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)

                        ' Both an open entry and an open purchasing document are needed to block
                        ' the order; either one alone lets the lookup go on.
                        If NumDocsEntradas > 0 Then
                            MsgBox("Orden de Compra ya esta relacionada a una entrada. ")
                            Return False
                        End If
                    End If


                End If

                ' Busca el documento de compras con esa orden de compra
                strSQL = String.Format("select num_doc from COM_DocumentoGeneralENC where OrdenDeCompra = '{0}' and isnull(OrdenDeCompra,'') <> '' and Estatus <> 'C' ", strOrdenCompra.Replace("'", "''"))
                ' Only the first purchasing document for the order is taken. Here only status 'C'
                ' is excluded, so an 'F' document can still be used.
                intNumDocs = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)


                strSQL = String.Format("select estatus from COM_DocumentoGeneralENC where num_doc = {0} and isnull(OrdenDeCompra,'') <> '' and Estatus <> 'C' ", intNumDocs)
                EstatusODC = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                If EstatusODC IsNot Nothing AndAlso EstatusODC.Rows.Count > 0 Then
                    ' A DBNull status becomes an empty string. Only "F" changes how quantities are
                    ' copied below.
                    EstatusEnt = IIf(IsDBNull(EstatusODC.Rows(0)(0)), "", EstatusODC.Rows(0)(0).ToString)
                End If


                Dim xBook As New CLS_Book_Document(New CoreFoundation.eBook.BusinessLayer.CLS_Book().GetBook("COM_DocumentoGeneral"))
                ' The dtEnc of the loaded document supplies the header row read below.
                xBook.SetNumDocto(intNumDocs)

                If xBook.dtEnc IsNot Nothing AndAlso xBook.dtEnc.Rows.Count > 0 Then
                    With xBook.dtEnc.Rows(0)

                        '------------------- Encabezado -------------------------

                        ClientForm.objDocumentUI.WriteinHeaderField("ClaveProveedor", .Item("ClaveProveedor"))
                        ' Supplier name, notes and TipodeIVA are always copied. Each amount field
                        ' is copied only while the form still shows exactly "0", so amounts
                        ' already captured are kept.
                        ClientForm.objDocumentUI.WriteinHeaderField("NombreProveedor", .Item("NombreProveedor"))
                        ClientForm.objDocumentUI.WriteinHeaderField("Observaciones1", .Item("Observaciones1"))
                        If ClientForm.objDocumentUI.GetFieldValue("Descuento").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("Descuento", .Item("Descuento"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("TotalDescuentos").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalDescuentos", .Item("TotalDescuentos"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("TotalGeneral").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalGeneral", .Item("TotalGeneral"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("TotalImpuestos").ToString().Trim() = "0" Then
                            ' The form's TotalImpuestos takes the purchasing document's TotalIVA.
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalImpuestos", .Item("TotalIVA"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("TotalSubTotal").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalSubTotal", .Item("TotalSubTotal"))
                        End If
                        ClientForm.objDocumentUI.WriteinHeaderField("TipodeIVA", .Item("TipodeIVA"))
                        If ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("RetIVAxArren", .Item("RetIVAxArren"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("RetIVA").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("RetIVA", .Item("RetIVA"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("RetISRxArren").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("RetISRxArren", .Item("RetISRxArren"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("RetISR").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("RetISR", .Item("RetISR"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("RetFlete").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("RetFlete", .Item("RetFlete"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("PorImpuestos").ToString().Trim() = "0" Then
                            ' The form's PorImpuestos takes the purchasing document's
                            ' PorcTotalIVA.
                            ClientForm.objDocumentUI.WriteinHeaderField("PorImpuestos", .Item("PorcTotalIVA"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("IEPS").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("IEPS", .Item("IEPS"))
                        End If
                        If ClientForm.objDocumentUI.GetFieldValue("GranTotal").ToString().Trim() = "0" Then
                            ClientForm.objDocumentUI.WriteinHeaderField("GranTotal", .Item("GranTotal"))
                        End If

                        '------------------------ DETALLE -------------------------
                        Dim dt_Det As DataTable = dgv.DataSource
                        ' CurrentRows leaves out deleted rows. Detail is copied from the
                        ' purchasing document only when the grid's table has no current rows.
                        Dim ldr() As DataRow = dt_Det.Select("", "", DataViewRowState.CurrentRows)
                        If ldr.Count = 0 Then 'si no hubo requsicion 
                            'Borra el detalle de la entrada
                            If Not ldr Is Nothing Then
                                If ldr.Length > 0 Then
                                    For Each r As DataRow In ldr
                                        r.Delete()
                                    Next
                                End If
                            End If
                            ' Reads every detail line of the chosen purchasing document.
                            strSQL = String.Format("select * from COM_DocumentoGeneralDET where Num_Doc = '{0}'", intNumDocs)
                            Dim capOrden As New DataTable
                            capOrden = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                            If capOrden IsNot Nothing AndAlso capOrden.Rows.Count > 0 Then

                                For Fila As Integer = 0 To capOrden.Rows.Count - 1
                                    Dim dr As DataRow = dt_Det.NewRow()
                                    dr("Cantidad") = capOrden.Rows(Fila)("Cantidad")
                                    If EstatusEnt = "F" Then
                                        ' For an 'F' document the missing quantity is copied
                                        ' instead of the ordered quantity.
                                        dr("Cantidad") = capOrden.Rows(Fila)("CantFaltante")
                                    End If
                                    dr("Codigo") = capOrden.Rows(Fila)("Codigo")
                                    dr("Descripcion") = capOrden.Rows(Fila)("Descripcion")
                                    dr("PrecioUnitario") = capOrden.Rows(Fila)("PrecioUnitario")
                                    dr("PorcIVA") = capOrden.Rows(Fila)("PorcIVA")
                                    dr("PorcIEPS") = capOrden.Rows(Fila)("PorcIEPS")
                                    ' Taxes are rebuilt from percentages rather than copied. For
                                    ' example, PorcIVA 16, price 50 and quantity 3 give ValorIVA
                                    ' 16/100*50*3 = 24 and a SubTotal of 150.
                                    dr("ValorIVA") = capOrden.Rows(Fila)("PorcIVA") / 100 * dr("PrecioUnitario") * dr("Cantidad")
                                    dr("ValorIEPS") = capOrden.Rows(Fila)("PorcIEPS") / 100 * dr("PrecioUnitario") * dr("Cantidad")
                                    dr("SubTotal") = dr("PrecioUnitario") * dr("Cantidad")
                                    Dim Existe As Boolean = False
                                    ' Lines are merged by Codigo: a code already in the grid has
                                    ' its quantity, taxes and subtotal added onto that grid row,
                                    ' so the new row is not added.
                                    For i As Integer = 0 To dgv.Rows.Count - 1
                                        If dgv.Rows(i).Cells("Codigo").Value = dr("Codigo") Then
                                            dgv.Rows(i).Cells("Cantidad").Value = CType((dgv.Rows(i).Cells("Cantidad").Value.ToString), Double) + CType((dr("Cantidad").ToString), Double)
                                            dgv.Rows(i).Cells("ValorIVA").Value = CType((dgv.Rows(i).Cells("ValorIVA").Value.ToString), Double) + CType((dr("ValorIVA").ToString), Double)
                                            dgv.Rows(i).Cells("ValorIEPS").Value = CType((dgv.Rows(i).Cells("ValorIEPS").Value.ToString), Double) + CType((dr("ValorIEPS").ToString), Double)
                                            dgv.Rows(i).Cells("SubTotal").Value = CType((dgv.Rows(i).Cells("SubTotal").Value.ToString), Double) + CType((dr("SubTotal").ToString), Double)
                                            Existe = True
                                        End If
                                    Next
                                    If Existe = False Then
                                        ' Lines whose quantity is zero or negative are dropped;
                                        ' for example, an 'F' line with a CantFaltante of 0 is
                                        ' never added.
                                        If dr("Cantidad") > 0 Then dt_Det.Rows.Add(dr)
                                    End If
                                Next
                            End If
                        End If

                        ' RECALCULA TOTALES GENERALES
                        Dim dTotal As Double = 0
                        Dim dIVA As Double = 0
                        Dim dIEPS As Double = 0
                        Dim dTotDesc As Double = 0

                        ' Sums tax, IEPS and subtotal over every row of the detail table,
                        ' including rows captured before and rows merged above.
                        For Each row As DataRow In dt_Det.Rows
                            dIVA += row("ValorIVA")
                            dIEPS += row("ValorIEPS")
                            dTotal += row("SubTotal")
                        Next

                        ' These three sums replace the values copied into the header earlier. The
                        ' other totals, such as GranTotal, keep what was copied or captured.
                        ClientForm.objDocumentUI.WriteinHeaderField("TotalSubTotal", dTotal)
                        ClientForm.objDocumentUI.WriteinHeaderField("TotalImpuestos", dIVA)
                        ClientForm.objDocumentUI.WriteinHeaderField("IEPS", dIEPS)

                        ' Runs after the header totals are written, so the check sees the rebuilt
                        ' values.
                        Inventarios_ValidaTotalesEnc(ClientForm, ClaveControl)
                        Return True

                    End With
                Else
                    ' The user is told nothing was found, but control still reaches the final
                    ' Return True.
                    MsgBox("No se encuentran datos con la orden de compra: " & strOrdenCompra)
                End If

            End If
            ' Reached when no order was typed, when the entry number was not found in the first
            ' branch, or after the not-found message.
            Return True
        Catch ex As Exception
            ' No Return follows the message, so the function ends with the default Boolean value,
            ' False.
            MsgBox("Error Compras_ValidaOrdenCompra" & ex.Message)
        End Try
    End Function

#End Region

End Class
