' Checks and recalculates the detail rows of a purchase document, shown in a DataGridView that
' arrives as an untyped control, and reads and writes header fields through the late-bound
' ClientForm.objDocumentUI. One function checks the quantity to supply against stock and the
' requested quantity. One rejects quantities that are zero or negative. The third recomputes the
' current row's subtotal and taxes, then re-sums every row and writes the header totals. The first
' and third load the "COM_Config_General" book on every call and compare the document-type IDs in
' its first header row with the form's TipodeDocumento. Each returns True to pass and False to
' reject; if an unexpected exception is caught, it shows a message and returns Boolean's default,
' False.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Object
Imports System.Math
Imports Microsoft.Win32


Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.xBook.xBook

#End Region

Partial Public Class xBook

#Region " Compras "

    ''' <summary>
    ''' Applies only when the document type equals the configured ID_REQ and the CantSurtir column
    ''' is visible. It also skips the check when CantSurtir or Cantidad is blank. On success it
    ''' splits the requested quantity into the amount supplied and the amount still owed by the
    ''' warehouse.
    ''' </summary>
    Private Shared Function Compras_ValidaCantidadASurtir(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim grdDetalle As DataGridView
        Try
            ' If the control is not a DataGridView, the conversion throws and the function returns
            ' True, so any other control passes without being checked.
            grdDetalle = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            Dim dtEnc As New DataTable
            Dim dtDet As New DataTable
            ' ClientForm is typed as Object, so this call and every objDocumentUI call below are
            ' late-bound and resolved at run time.
            Dim _IdDocto As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            Dim bookConfiguracion As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
            bookConfiguracion = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("COM_Config_General"))
            ' Record 1 is selected before dtEnc is read, because the type IDs compared below come
            ' from row 0 of that header table.
            bookConfiguracion.SetNumDocto(1)

            If Not bookConfiguracion.dtEnc Is Nothing Then
                If bookConfiguracion.dtEnc.Rows.Count > 0 Then
                    With grdDetalle
                        ' The Object cell is compared with a String, so the value is converted to
                        ' text. Any other document type leaves the row untouched and returns True.
                        If bookConfiguracion.dtEnc.Rows(0).Item("ID_REQ") = _IdDocto Then
                            If .Columns("CantSurtir").Visible = True Then
                                ' A DBNull or empty CantSurtir means nothing has been entered yet,
                                ' so the check is skipped rather than rejected.
                                If Not IsDBNull(.CurrentRow.Cells("CantSurtir").Value) AndAlso Not String.IsNullOrEmpty(.CurrentRow.Cells("CantSurtir").Value) Then
                                    If Not .CurrentRow.Cells("CantSurtir").Value.ToString.Trim() = "" Then
                                        If Not String.IsNullOrEmpty(.CurrentRow.Cells("Cantidad").Value) Then
                                            If Not .CurrentRow.Cells("Cantidad").Value.ToString.Trim() = "" Then
                                                Dim dblCantSurtir As Double = 0
                                                Dim dblCantReq As Double = 0
                                                Dim dblExistencia As Double = 0

                                                ' The cell value is converted implicitly to Double.
                                                ' Text that is not numeric throws and ends in the
                                                ' Catch below, which returns False.
                                                dblCantSurtir = .CurrentRow.Cells("CantSurtir").Value
                                                If dblCantSurtir < 0 Then
                                                    MsgBox("El campo Cant. Surtir no puede contener negativos.")
                                                    Return False
                                                End If
                                                dblCantReq = .CurrentRow.Cells("Cantidad").Value
                                                dblExistencia = .CurrentRow.Cells("Existencia").Value

                                                ' Stock is checked before the requested quantity.
                                                ' Example: Cantidad 10, Existencia 8, CantSurtir 9
                                                ' fails here, and CantSurtir is reset to 10, the
                                                ' requested quantity, not to the stock.
                                                If dblCantSurtir > dblExistencia Then
                                                    MsgBox("La cantidad a surtir no puede ser mayor que la Existencia Actual")
                                                    .CurrentRow.Cells("CantSurtir").Value = dblCantReq
                                                    Return False
                                                ElseIf dblCantSurtir > dblCantReq Then
                                                    MsgBox("La cantidad a surtir no puede ser mayor que la Cantidad solicitada")
                                                    .CurrentRow.Cells("CantSurtir").Value = dblCantReq
                                                    Return False
                                                Else
                                                    ' Example: CantSurtir 6 and Cantidad 10 give
                                                    ' CantSalidas 6 and CantReqAlmacen 4. The two always
                                                    ' add up to the requested quantity.
                                                    .CurrentRow.Cells("CantSalidas").Value = dblCantSurtir
                                                    .CurrentRow.Cells("CantReqAlmacen").Value = dblCantReq - dblCantSurtir
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End With
                End If
            End If

            ' The row also passes when the configuration table is missing or empty.
            Return True
        Catch excepcion As Exception
            MsgBox(String.Format("Compras_ValidaCantidadASurtir. Error : {0}", excepcion.Message))
        End Try
    End Function

    ''' <summary>
    ''' Rejects a current-row Cantidad that is zero or negative. A blank Cantidad passes, so this
    ''' check only constrains values that have actually been typed in.
    ''' </summary>
    Private Shared Function Compras_ValidaCantidad(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim grdDetalle As DataGridView
        Try
            grdDetalle = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            With grdDetalle
                If Not String.IsNullOrEmpty(.CurrentRow.Cells("Cantidad").Value) Then
                    If Not .CurrentRow.Cells("Cantidad").Value.ToString.Trim() = "" Then
                        Dim dblCantReq As Double = 0

                        dblCantReq = .CurrentRow.Cells("Cantidad").Value
                        ' Zero is rejected as well as negatives. The cell is set to 0 so the bad
                        ' value does not stay in the grid.
                        If dblCantReq <= 0 Then
                            MsgBox("El campo cantidad no puede contener negativos, ni cero.")
                            .CurrentRow.Cells("Cantidad").Value = 0
                            Return False
                        End If
                    End If
                End If
            End With

            Return True
        Catch excepcion As Exception
            MsgBox(String.Format("Compras_ValidaCantidad. Error : {0}", excepcion.Message))
        End Try
    End Function

    ''' <summary>
    ''' Recomputes the current row's SubTotal, ValorIVA and ValorIEPS. It then sums these columns
    ''' over all grid rows, applies the header discount and the IVA mode, and writes TotalSubTotal,
    ''' TotalDescuentos, TotalIVA, TotalGeneral, IEPS and finally GranTotal after retentions.
    ''' </summary>
    Private Shared Function Compras_ValidaTotalesDet(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim grdDetalle As DataGridView
        Try
            grdDetalle = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            With grdDetalle
                '------------------------------------------------------------------------------
                Dim bookConfiguracion As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
                bookConfiguracion = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("COM_Config_General"))
                bookConfiguracion.SetNumDocto(1)

                Dim strIdDocto As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
                Dim strIdDoctoOrigen As String = ClientForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim
                ' With no document type yet, the user is told so, but True is returned, so the
                ' edit is not blocked and no totals are computed.
                If strIdDocto = "" Or strIdDocto = "0" Then
                    MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                End If
                '------------------------------------------------------------------------------
                Dim dblTotalIVA As Double = 0
                Dim dblValorIVA As Double = 0
                Dim dblValorIEPS As Double = 0
                Dim dblTotalIEPS As Double = 0
                Dim dblSubTotal As Double = 0
                Dim dblGranTotal As Double = 0
                Dim dblSumaIVA As Double = 0
                Dim dblTotalDescuentosPorcentaje As Double = 0
                '------------------------------------------------------------------------------
                Dim _TipoDescuento As String = ClientForm.objDocumentUI.GetFieldValue("TipoDescuento").ToString.Trim
                Dim _Descuento As Double
                ' An empty Descuento header field counts as no discount.
                If String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("Descuento")) Then
                    _Descuento = 0
                Else
                    _Descuento = ClientForm.objDocumentUI.GetFieldValue("Descuento")
                End If
                '------------------------------------------------------------------------------
                '------------------------------------------------------------------------------
                Dim dblCantidad As Double = 0
                Dim dblPrecioUnitario As Double = 0
                Dim dblSubT As Double = 0
                Dim dblPorcTotalIVA As Double = 0
                '------------------------------------------------------------------------------

                If Convert.ToString(.CurrentRow.Cells("Cantidad").Value).Trim() = "" Then Return True
                ' Convert.ToString turns Nothing or DBNull into an empty string, so a row still
                ' missing quantity or price leaves all totals unchanged.
                If Convert.ToString(.CurrentRow.Cells("PrecioUnitario").Value).Trim() = "" Then Return True

                If Not IsDBNull(.CurrentRow.Cells("Cantidad").Value) Then
                    If Not IsDBNull(.CurrentRow.Cells("PrecioUnitario").Value) Then
                        ' The unit price must pass Compras_ValidaPrecioU before anything is
                        ' recalculated. If it fails, False is returned and nothing is written.
                        If Not Compras_ValidaPrecioU(ClientForm, ClaveControl) Then
                            Return False
                        Else
                            ' The four purchase-order type IDs take the quantity from Cantidad,
                            ' and ID_RC takes it from CantAutCompra. For any other type,
                            ' dblCantidad stays 0, so the row's subtotal and taxes come out as 0.
                            If bookConfiguracion.dtEnc.Rows(0).Item("ID_OC") = strIdDocto OrElse _
                                bookConfiguracion.dtEnc.Rows(0).Item("ID_OCS") = strIdDocto OrElse _
                                bookConfiguracion.dtEnc.Rows(0).Item("ID_OCF") = strIdDocto OrElse _
                                bookConfiguracion.dtEnc.Rows(0).Item("ID_OCD") = strIdDocto Then
                                '---------------------------------------------------------------------
                                '------ O/C                                                 ----------
                                '---------------------------------------------------------------------
                                dblCantidad = .CurrentRow.Cells("Cantidad").Value
                            ElseIf bookConfiguracion.dtEnc.Rows(0).Item("ID_RC") = strIdDocto Then
                                dblCantidad = .CurrentRow.Cells("CantAutCompra").Value
                            End If
                            dblPrecioUnitario = .CurrentRow.Cells("PrecioUnitario").Value
                            Dim strTipoIVA As String = ClientForm.objDocumentUI.GetFieldValue("TipodeIVA").ToString.Trim

                            Try
                                ' The trimmed text is converted implicitly to Double. A blank or
                                ' non-numeric value throws and is treated as 0%.
                                dblPorcTotalIVA = ClientForm.objDocumentUI.GetFieldValue("PorcTotalIVA").ToString.Trim
                            Catch
                                dblPorcTotalIVA = 0
                            End Try
                            '--- Lee el valor de pantalla del total del iva 
                            '--- de los impuestos globales (footer).
                            Try
                                ' The IVA total currently on screen is kept as the result only
                                ' when TipodeIVA is "3". Modes "1" and "2" overwrite it below.
                                dblTotalIVA = ClientForm.objDocumentUI.GetFieldValue("TotalIVA").ToString.Trim
                            Catch
                                dblTotalIVA = 0
                            End Try

                            '---Encontrar el subtotal
                            dblSubT = dblCantidad * dblPrecioUnitario
                            ' Example: quantity 3 at a unit price of 12.5 gives a SubTotal of
                            ' 37.5. The stored subtotal is rounded to 5 decimals.
                            .CurrentRow.Cells("SubTotal").Value = Math.Round(dblSubT, 5)

                            '--- Obtiene el I.V.A. y el I.E.P.S. del renglón por medio de los
                            '--- porcentajes definidos y asignados al artículo inmediatos
                            Dim dblPorcIVA As Double = 0
                            Dim dblPorcIEPS As Double = 0

                            If Not IsDBNull(.CurrentRow.Cells("PorcIVA").Value) Then dblPorcIVA = .CurrentRow.Cells("PorcIVA").Value
                            If Not IsDBNull(.CurrentRow.Cells("PorcIEPS").Value) Then dblPorcIEPS = .CurrentRow.Cells("PorcIEPS").Value


                            '--- Obtiene el I.V.A. y el I.E.P.S. del renglon
                            '--- por medio de los porcentajes del artículo
                            dblValorIVA = Math.Round(dblPorcIVA / 100 * (dblCantidad * dblPrecioUnitario), 5)
                            ' Each tax is a percentage of the unrounded quantity × price. Example:
                            ' PorcIVA 16 on 37.5 gives ValorIVA 6, and PorcIEPS 8 gives ValorIEPS
                            ' 3.
                            dblValorIEPS = Math.Round(dblPorcIEPS / 100 * (dblCantidad * dblPrecioUnitario), 5)

                            '--- Coloca el valor I.V.A. y el valor I.E.P.S. del renglón
                            .CurrentRow.Cells("ValorIVA").Value = dblValorIVA
                            .CurrentRow.Cells("ValorIEPS").Value = dblValorIEPS

                            '--- Calcula grid footer impuestos
                            Dim dblSTotal As Double = 0
                            Dim dblValorI As Double = 0
                            Dim dblValorIE As Double = 0

                            ' Every row is summed again, including the current row just updated. A
                            ' cell whose value cannot convert to Double, such as DBNull in the
                            ' blank new row, counts as 0 instead of aborting the totals.
                            For Each row As DataGridViewRow In .Rows
                                Try
                                    dblSTotal = row.Cells("SubTotal").Value
                                Catch
                                    dblSTotal = 0
                                End Try
                                Try
                                    dblValorI = row.Cells("ValorIVA").Value
                                Catch
                                    dblValorI = 0
                                End Try
                                Try
                                    dblValorIE = row.Cells("ValorIEPS").Value
                                Catch
                                    dblValorIE = 0
                                End Try

                                dblSubTotal += dblSTotal
                                dblSumaIVA += dblValorI
                                dblTotalIEPS += dblValorIE
                            Next
                            '------------------------------------------
                            '---Obtiene el total de descuentos
                            Select Case _TipoDescuento
                                ' TipoDescuento "1" is a percentage of the summed subtotal, and
                                ' "2" is a fixed amount. Any other value leaves the discount at 0.
                                ' Example: subtotal 200 with Descuento 10 gives 20 under "1" and
                                ' 10 under "2".
                                Case Is = "0"
                                    dblTotalDescuentosPorcentaje = 0
                                Case Is = "1"
                                    dblTotalDescuentosPorcentaje = dblSubTotal * (_Descuento / 100)
                                Case Is = "2"
                                    dblTotalDescuentosPorcentaje = _Descuento
                            End Select


                            '--- Calcula grid footer impuestos
                            If strTipoIVA = "1" Then
                                '--- Incluido
                                dblTotalIVA = ((dblSubTotal - dblTotalDescuentosPorcentaje) * (dblPorcTotalIVA / 100))
                                ' Mode "1" applies the header percentage to the discounted
                                ' subtotal and locks the field. Example: (200 − 20) × 16% = 28.8.
                                ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalIVA", True)
                            End If
                            '--- Agregado
                            If strTipoIVA = "2" Then
                                ' Mode "2" uses the sum of the per-row IVA amounts and does not
                                ' take the discount into account.
                                dblTotalIVA = dblSumaIVA
                                ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalIVA", True)
                            End If
                            If strTipoIVA = "3" Then
                                ' Mode "3" keeps the IVA value read from the screen and unlocks
                                ' the field so it can be typed by hand.
                                ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalIVA", False)
                            End If

                            ' The discount is subtracted once and IEPS is added on top. Example:
                            ' 200 + 28.8 − 20 + 0 = 208.8.
                            dblGranTotal = dblSubTotal + dblTotalIVA - dblTotalDescuentosPorcentaje + dblTotalIEPS

                            ' Each header total is rounded to 5 decimals and written as text.
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalSubTotal", Math.Round(dblSubTotal, 5).ToString)
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalDescuentos", Math.Round(dblTotalDescuentosPorcentaje, 5).ToString)
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalIVA", Math.Round(dblTotalIVA, 5).ToString)
                            ClientForm.objDocumentUI.WriteinHeaderField("TotalGeneral", Math.Round(dblGranTotal, 5).ToString)
                            ClientForm.objDocumentUI.WriteinHeaderField("IEPS", Math.Round(dblTotalIEPS, 5).ToString)

                            ' TotalGeneral is read back after being written, so the retentions are
                            ' subtracted from the rounded value as stored in the header.
                            Dim dblTotGen As Double = ClientForm.objDocumentUI.GetFieldValue("TotalGeneral")
                            ' IIf always evaluates both branches, so each retention field is read
                            ' twice. An empty field counts as 0.
                            Dim dblRetIVA As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVA")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVA"))
                            Dim dblRetISR As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISR")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISR"))
                            Dim dblRetFlete As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetFlete")), 0, ClientForm.objDocumentUI.GetFieldValue("RetFlete"))
                            Dim dblRetIVAxArrend As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren"))
                            Dim dblRetISRxArrend As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISRxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISRxArren"))
                            ' The five retentions are subtracted from the general total. Example:
                            ' 208.8 with RetIVA 10 and RetISR 5 gives 193.8.
                            Dim dblGranT As Double = dblTotGen - dblRetIVA - dblRetISR - dblRetFlete - dblRetIVAxArrend - dblRetISRxArrend

                            ' Unlike the other totals, GranTotal is written without rounding.
                            ClientForm.objDocumentUI.WriteinHeaderField("GranTotal", dblGranT.ToString)
                        End If
                    End If
                End If
            End With

            ' Reached on success and also by every early path that falls out of the nested checks.
            Return True

        Catch excepcion As Exception
            MsgBox(String.Format("Compras_ValidaTotalesDet. Error : {0}", excepcion.Message))
        End Try
    End Function

#End Region

End Class
