' Recalculates an inventory document's totals when the current detail row of its grid is
' validated. The current row is first passed through Inventarios_ValidaUnidadSalida and
' Inventarios_ValidaPrecioU. It is then priced, with its subtotal, IVA and IEPS written back into
' its cells, and those three columns are summed over every grid row. The header discount and tax
' mode are applied, and the footer totals are written into header fields through the form's
' late-bound objDocumentUI. GranTotal comes last: TotalGeneral is read back from the header and
' the retention fields are subtracted, so the header write must happen first. True accepts the row
' even when nothing was recalculated, and False comes from a refused check or from an unexpected
' exception.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.xCore.xCore
Imports LORVAVEX.MINETRA.Data

Partial Public Class xBook

    ''' <summary>
    ''' ClientForm is typed Object, so every objDocumentUI call is resolved at run time, and
    ''' ClaveControl is expected to be the detail DataGridView.
    ''' </summary>
    Private Shared Function Inventarios_ValidaTotalesDet(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean

        Try

            Dim gvdetalle As DataGridView

            Try

                ' Assigning to a DataGridView variable converts ClaveControl, so any other control
                ' throws here and the method returns True, letting non-grid controls pass without
                ' any recalculation.
                gvdetalle = ClaveControl

            Catch ex As Exception

                Return True

            End Try


            ' A row with a blank Cantidad or Codigo skips straight to Return True, so a
            ' half-filled row is accepted without touching any totals.
            If Not (Convert.ToString(gvdetalle.CurrentRow.Cells("Cantidad").Value).Trim = "") Then

                If Not IsDBNull(gvdetalle.CurrentRow.Cells("Cantidad").Value) Then

                    If Not (Convert.ToString(gvdetalle.CurrentRow.Cells("Codigo").Value).Trim = "") Then

                        If Not IsDBNull(gvdetalle.CurrentRow.Cells("Codigo").Value) Then

                            'validar cantidad de salida para no dar de baja mas piezas de las existentes

                            If Not Inventarios_ValidaUnidadSalida(ClientForm, ClaveControl) Then Return False

                            ' Inventarios_ValidaUnidadSalida has already run by this point. A
                            ' blank or "0" document type only shows a prompt and still returns
                            ' True, so the edit is kept but totals are not recomputed.
                            Dim tipoDoc As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim

                            If tipoDoc = "" Or tipoDoc = "0" Then
                                MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                                Return True
                            End If

                            Dim totalsubt As Double = 0
                            Dim totalimpuestos As Double = 0
                            Dim totalieps As Double = 0
                            Dim totaldesc As Double = 0
                            Dim totalResumen As Double = 0
                            Dim totalTotalImpuestos As Double = 0
                            Dim TotalGeneral As Double = 0
                            Dim TotalDescuentosImporte As Double = 0

                            ' TipoDescuento decides how Descuento is applied in the Select below:
                            ' "1" treats it as a percentage and "2" as a fixed amount.
                            Dim tipoDesc As String = ClientForm.objDocumentUI.GetFieldValue("TipoDescuento").ToString.Trim()
                            Dim importeDesc As Double = 0

                            ' An empty Descuento leaves importeDesc at 0. Otherwise the value is
                            ' converted implicitly to Double, and non-numeric text throws into the
                            ' outer Catch.
                            If String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("Descuento")) Then
                            Else
                                importeDesc = ClientForm.objDocumentUI.GetFieldValue("Descuento")
                            End If

                            'totales x concepto
                            Dim subttotTotal As Double = 0
                            Dim ImpTotal As Double = 0
                            Dim cantTotal As Double = 0
                            Dim precioTotal As Double = 0
                            Dim ImpuestosTotal As Double = 0

                            ' PrecioUnitario is required only at this level, so a row with
                            ' quantity and code but no price passes the first check yet leaves
                            ' totals unchanged.
                            If Not (Convert.ToString(gvdetalle.CurrentRow.Cells("Cantidad").Value).Trim = "") Then
                                If Not (Convert.ToString(gvdetalle.CurrentRow.Cells("PrecioUnitario").Value).Trim = "") Then
                                    If (Not IsDBNull(gvdetalle.CurrentRow.Cells("Cantidad").Value)) Then
                                        If (Not IsDBNull(gvdetalle.CurrentRow.Cells("PrecioUnitario").Value)) Then
                                            If Not (Convert.ToString(gvdetalle.CurrentRow.Cells("Codigo").Value).Trim = "") Then
                                                If Not IsDBNull(gvdetalle.CurrentRow.Cells("Codigo").Value) Then

                                                    ' If the price check refuses the row, False is
                                                    ' returned before any cell or header field has been
                                                    ' written.
                                                    If Not Inventarios_ValidaPrecioU(ClientForm, ClaveControl) Then Return False

                                                    cantTotal = gvdetalle.CurrentRow.Cells("Cantidad").Value
                                                    precioTotal = gvdetalle.CurrentRow.Cells("PrecioUnitario").Value

                                                    Dim tipoIVA As String = ClientForm.objDocumentUI.GetFieldValue("TipodeIVA").ToString.Trim()
                                                    Dim PorcIvaFooter As Double
                                                    Try
                                                        ' PorImpuestos and TotalImpuestos each have their
                                                        ' own Try, so a missing or non-numeric header value
                                                        ' becomes 0 instead of aborting the recalculation.
                                                        PorcIvaFooter = ClientForm.objDocumentUI.GetFieldValue("PorImpuestos").ToString.Trim()
                                                    Catch ex As Exception
                                                        PorcIvaFooter = 0
                                                    End Try

                                                    Dim ImporteIVAFooter As Double
                                                    Try
                                                        ' This value survives into TotalGeneral when
                                                        ' TipodeIVA is neither "1" nor "2", so in that case
                                                        ' the TotalImpuestos already in the header is
                                                        ' carried over.
                                                        ImporteIVAFooter = ClientForm.objDocumentUI.GetFieldValue("TotalImpuestos").ToString.Trim()
                                                    Catch ex As Exception
                                                        ImporteIVAFooter = 0
                                                    End Try

                                                    ' Example: Cantidad 3 times PrecioUnitario 10 gives
                                                    ' a row subtotal of 30.
                                                    Dim iv_subt As Double = cantTotal * precioTotal

                                                    gvdetalle.CurrentRow.Cells("SubTotal").Value = Math.Round(iv_subt, 5)

                                                    Dim ldblPorcIVA As Double = 0, ldblPorcIEPS As Double = 0
                                                    Dim ldblImporteIva As Double = 0, ldblImporteIEPS As Double = 0

                                                    ' DBNull percentages stay 0, so a row without tax
                                                    ' rates contributes no IVA or IEPS.
                                                    If Not IsDBNull(gvdetalle.CurrentRow.Cells("PorcIVA").Value) Then ldblPorcIVA = gvdetalle.CurrentRow.Cells("PorcIVA").Value
                                                    If Not IsDBNull(gvdetalle.CurrentRow.Cells("PorcIEPS").Value) Then ldblPorcIEPS = gvdetalle.CurrentRow.Cells("PorcIEPS").Value

                                                    ' Both taxes use the undiscounted row subtotal and
                                                    ' are rounded to 5 decimals like SubTotal; with
                                                    ' PorcIVA 16 and PorcIEPS 8 on 30, ValorIVA is 4.8
                                                    ' and ValorIEPS is 2.4.
                                                    ldblImporteIva = Math.Round(((ldblPorcIVA / 100) * (cantTotal * precioTotal)), 5)
                                                    ldblImporteIEPS = Math.Round(((ldblPorcIEPS / 100) * (cantTotal * precioTotal)), 5)

                                                    gvdetalle.CurrentRow.Cells("ValorIVA").Value = ldblImporteIva
                                                    gvdetalle.CurrentRow.Cells("ValorIEPS").Value = ldblImporteIEPS

                                                    Dim lblSubT_Tot As Double = 0, lblPorIvaT_Tot As Double = 0, lblPorIEPST_Tot As Double = 0

                                                    ' The loop sums every row, including the one just
                                                    ' written, so the totals reflect this edit. Cells
                                                    ' that cannot be converted, such as DBNull or text,
                                                    ' count as 0 through the individual Catch blocks.
                                                    For Each row As DataGridViewRow In gvdetalle.Rows
                                                        Try
                                                            lblSubT_Tot = CType(row.Cells("SubTotal").Value, Double)
                                                        Catch ex As Exception
                                                            lblSubT_Tot = 0
                                                        End Try
                                                        Try
                                                            lblPorIvaT_Tot = CType(row.Cells("ValorIVA").Value, Double)
                                                        Catch ex As Exception
                                                            lblPorIvaT_Tot = 0
                                                        End Try

                                                        Try
                                                            lblPorIEPST_Tot = CType(row.Cells("ValorIEPS").Value, Double)
                                                        Catch ex As Exception
                                                            lblPorIEPST_Tot = 0
                                                        End Try

                                                        subttotTotal = subttotTotal + lblSubT_Tot

                                                        ImpTotal = ImpTotal + lblPorIvaT_Tot

                                                        ImpuestosTotal = ImpuestosTotal + lblPorIEPST_Tot

                                                    Next

                                                    'aqui esta el descuento....para asignar un valor a descuentos
                                                    Select Case tipoDesc
                                                        ' Any other TipoDescuento falls to Case Else and
                                                        ' leaves totaldesc at its initial 0. Example: type
                                                        ' "1" with Descuento 10 on a summed subtotal of 30
                                                        ' gives 3, while type "2" takes 10 as the amount.
                                                        Case Is = "0"
                                                            totaldesc = 0
                                                        Case Is = "1"
                                                            totaldesc = subttotTotal * (importeDesc / 100)
                                                        Case Is = "2"
                                                            totaldesc = importeDesc
                                                        Case Else
                                                    End Select

                                                    ' Mode "1" recomputes IVA from the header rate on
                                                    ' the discounted subtotal, ignoring the per-row
                                                    ' ValorIVA, and locks TotalImpuestos against
                                                    ' editing. Example: (30 - 3) * 16 / 100 = 4.32.
                                                    If tipoIVA = "1" Then
                                                        'TOTAL REAL DE IMPUESTOS
                                                        ImporteIVAFooter = (subttotTotal - totaldesc) * (PorcIvaFooter / 100)
                                                        ClientForm.objDocumentUI.ChangeHeaderControlReadOnlyProperty("TotalImpuestos", True)

                                                    Else
                                                    End If

                                                    ' Mode "2" uses the summed row ValorIVA, which is
                                                    ' computed before the discount, so in the example it
                                                    ' would be 4.8.
                                                    If tipoIVA = "2" Then
                                                        ImporteIVAFooter = ImpTotal
                                                    End If

                                                    'calcula los totales del comprobante. - obtenidos de los totales por concepto
                                                    TotalGeneral = (subttotTotal + ImporteIVAFooter) - totaldesc + ImpuestosTotal

                                                    'actualiza los campos del footer
                                                    ClientForm.objDocumentUI.WriteinHeaderField("TotalSubTotal", Math.Round(subttotTotal, 5).ToString)
                                                    ' Footer fields receive values rounded to 5
                                                    ' decimals. With the mode "1" example, TotalGeneral
                                                    ' = 30 + 4.32 - 3 + 2.4 = 33.72, and IEPS is added
                                                    ' after the discount rather than reduced by it.
                                                    ClientForm.objDocumentUI.WriteinHeaderField("TotalDescuentos", Math.Round(totaldesc, 5).ToString)
                                                    ClientForm.objDocumentUI.WriteinHeaderField("TotalImpuestos", Math.Round(ImporteIVAFooter, 5).ToString)
                                                    ClientForm.objDocumentUI.WriteinHeaderField("TotalGeneral", Math.Round(TotalGeneral, 5).ToString)
                                                    ClientForm.objDocumentUI.WriteinHeaderField("IEPS", Math.Round(ImpuestosTotal, 5).ToString)

                                                    ' TotalGeneral is read back from the header, just
                                                    ' written, rather than taken from the local
                                                    ' variable, and a value that cannot convert to
                                                    ' Double lands in the outer Catch.
                                                    Dim totalgen As Double = ClientForm.objDocumentUI.GetFieldValue("TotalGeneral")
                                                    ' An empty retention field counts as 0. Because IIf
                                                    ' evaluates both arguments, GetFieldValue is called
                                                    ' for the value branch even when the field is empty.
                                                    Dim totalIVARet As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVA")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVA"))
                                                    Dim totalISRRet As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISR")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISR"))
                                                    Dim totalFleteRet As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetFlete")), 0, ClientForm.objDocumentUI.GetFieldValue("RetFlete"))
                                                    Dim totalIVARetXArren As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetIVAxArren"))
                                                    Dim totalISRRetXArren As Double = IIf(String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("RetISRxArren")), 0, ClientForm.objDocumentUI.GetFieldValue("RetISRxArren"))

                                                    ' Example: with TotalGeneral 33.72, RetIVA 1 and the
                                                    ' other retentions empty, GranTotal is 32.72.
                                                    Dim totalGranTotal As Double = (totalgen - totalIVARet - totalISRRet - totalFleteRet - totalIVARetXArren - totalISRRetXArren)

                                                    ' Unlike the other footer fields, GranTotal is
                                                    ' written without rounding.
                                                    ClientForm.objDocumentUI.WriteinHeaderField("GranTotal", totalGranTotal.ToString)

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If


                        End If
                    End If
                End If
            End If

            ' Reached both after a full recalculation and when a missing quantity, code or price
            ' skipped it, so both cases accept the row.
            Return True


        Catch ex As Exception

            ' After the message the function ends without a Return, so Visual Basic yields the
            ' Boolean default False and the row is refused.
            MsgBox(String.Format("Inventarios_ValidaTotalesDet. Error : {0}", ex.Message))

        End Try

    End Function


End Class
