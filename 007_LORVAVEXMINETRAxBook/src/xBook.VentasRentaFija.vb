' Holds shared, late-bound handlers that move values between a principal contract header and a
' nested document reached through the sender's grandparent. The first handler copies period and
' currency down into that document. The second handler checks that the charge/concept pair entered
' there suits the contract's rent type. When a pair is forbidden, it clears the concept and
' returns False. Both handlers catch every exception and show it in a message box instead of
' raising it.
Partial Public Class xBook
    ''' <summary>
    ''' This copies FrecuenciaClcul and Moneda from the principal header into PeriodoVentas and
    ''' MonedaDeVentas of the grandparent document. There is no Return statement, so the Boolean
    ''' result is the default False on every path.
    ''' </summary>
    Private Shared Function GSM_VentasRentaVariable_PeriodoMoneda(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                ' If GetFieldValue yields Nothing, calling ToString throws. The Catch below then
                ' reports the error and nothing is written.
                Dim FrecuenciaCalculo As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("FrecuenciaClcul").ToString.Trim
                Dim TipoMonedaVentas As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("Moneda").ToString.Trim
                ' Two levels up from the sender is the document that receives the values. If
                ' sender.Parent is Nothing, this access throws rather than giving Nothing.
                Dim Parent = sender.Parent.Parent
                If Parent IsNot Nothing Then
                    'Periodo 
                    Parent.objDocumentUI.WriteinHeaderField("PeriodoVentas", FrecuenciaCalculo)
                    'TipoMoneda
                    Parent.objDocumentUI.WriteinHeaderField("MonedaDeVentas", TipoMonedaVentas)
                End If
            End If
        Catch ex As Exception
            ' The function name is put in front of the error text so the handler that failed can
            ' be identified.
            MessageBox.Show(String.Format("GSM_VentasRentaVariable_PeriodoMoneda: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' This validates TipoDeCargo/TipoDeConcepto in the grandparent document against the contract's
    ''' TipoDeRenta. It returns False only for a forbidden pair, and after clearing the concept
    ''' field. A duplicate RENTA only raises a warning and still returns True. On an exception it
    ''' returns the default False.
    ''' </summary>
    Private Shared Function GSM_Contratos_ValidaConceptos(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try

            If Book.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                ' Trim makes a blank value count as empty, so it takes the "must capture rent
                ' type" branch.
                Dim TipoRenta As String = Book.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("TipoDeRenta").ToString.Trim
                Dim Parent = sender.Parent.Parent
                If Parent IsNot Nothing Then
                    If Not String.IsNullOrEmpty(TipoRenta) Then
                        ' These values are not trimmed. A padded value such as "FIJO " matches
                        ' none of the cases below.
                        Dim TipoCargo As String = Parent.objDocumentUI.GetFieldValue("TipoDeCargo")
                        Dim TipoConcepto As String = Parent.objDocumentUI.GetFieldValue("TipoDeConcepto")
                        ' The matches are exact and case-sensitive. Any other rent type skips
                        ' every check and returns True.
                        Select Case TipoRenta
                            Case "RF" 'REnta Fija 
                                ' For example, with RF, a VARIABLE charge and a RENTA concept, the
                                ' user sees a message, TipoDeConcepto is blanked and the result is
                                ' False. "And" evaluates both comparisons, which is harmless for
                                ' plain strings.
                                If TipoCargo = "VARIABLE" And TipoConcepto = "RENTA" Then
                                    MessageBox.Show("Contrato con Tipo de Renta [RF], no puede aceptar en Conceptos VARIABLE/RENTA.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Parent.objDocumentUI.WriteinHeaderField("TipoDeConcepto", "") 'Reset Tipo de Concepto....
                                    Return False
                                ElseIf TipoCargo = "VARIABLE" And TipoConcepto = "CUOTA" Then
                                    MessageBox.Show("Contrato con Tipo de Renta [RF], no puede aceptar en Conceptos VARIABLE/CUOTA.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Parent.objDocumentUI.WriteinHeaderField("TipoDeConcepto", "") 'Reset Tipo de Concepto....
                                    Return False
                                ElseIf TipoCargo = "FIJO" And TipoConcepto = "RENTA" Then
                                    ' Debe haber solo un concepto Fijo/Renta
                                    Dim dtHeader As Data.DataTable = Parent.BookDataset.HeaderTable
                                    If dtHeader IsNot Nothing Then
                                        ' DataTable.Select returns an empty array when nothing
                                        ' matches. A length above zero therefore means another
                                        ' FIJO/RENTA row already exists in HeaderTable.
                                        Dim rows() As Data.DataRow = dtHeader.Select("TipoDeCargo='FIJO' AND TipoDeConcepto='RENTA'")
                                        If rows IsNot Nothing Then
                                            If rows.Length > 0 Then
                                                ' This only warns. The concept is not cleared and
                                                ' the handler still reaches Return True.
                                                MessageBox.Show("Aviso: Concepto FIJO/RENTA ya está capturado en los Conceptos, solo se puede una RENTA, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        End If
                                    End If
                                End If
                            ' This mirrors RF. FIJO/RENTA is forbidden here, and a second
                            ' VARIABLE/RENTA only raises a warning.
                            Case "RV" 'Renta Variable 
                                If TipoCargo = "FIJO" And TipoConcepto = "RENTA" Then
                                    MessageBox.Show("Contrato con Tipo de Renta [RV], no puede aceptar en Conceptos FIJO/RENTA.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Parent.objDocumentUI.WriteinHeaderField("TipoDeConcepto", "") 'Reset Tipo de Concepto....
                                    Return False
                                ElseIf TipoCargo = "VARIABLE" And TipoConcepto = "RENTA" Then
                                    ' Debe haber solo un concepto Variable/Renta
                                    Dim dtHeader As Data.DataTable = Parent.BookDataset.HeaderTable
                                    If dtHeader IsNot Nothing Then
                                        Dim rows() As Data.DataRow = dtHeader.Select("TipoDeCargo='VARIABLE' AND TipoDeConcepto='RENTA'")
                                        If rows IsNot Nothing Then
                                            If rows.Length > 0 Then
                                                MessageBox.Show("Aviso: Concepto VARIABLE/RENTA ya está capturado en los Conceptos, solo se puede una RENTA, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        End If
                                    End If
                                End If
                            ' Both charge types are allowed. Only the one-RENTA-per-charge
                            ' duplicate warnings apply.
                            Case "RF/RV" 'Ambas
                                If TipoCargo = "FIJO" And TipoConcepto = "RENTA" Then
                                    ' Debe haber solo un concepto Fijo/Renta
                                    Dim dtHeader As Data.DataTable = Parent.BookDataset.HeaderTable
                                    If dtHeader IsNot Nothing Then
                                        Dim rows() As Data.DataRow = dtHeader.Select("TipoDeCargo='FIJO' AND TipoDeConcepto='RENTA'")
                                        If rows IsNot Nothing Then
                                            If rows.Length > 0 Then
                                                MessageBox.Show("Aviso: Concepto FIJO/RENTA ya está capturado en los Conceptos, solo se puede una RENTA, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        End If
                                    End If
                                End If
                                ' This is a separate If, not an ElseIf. The two conditions cannot
                                ' both hold, so at most one warning appears.
                                If TipoCargo = "VARIABLE" And TipoConcepto = "RENTA" Then
                                    ' Debe haber solo un concepto Variable/Renta
                                    Dim dtHeader As Data.DataTable = Parent.BookDataset.HeaderTable
                                    If dtHeader IsNot Nothing Then
                                        Dim rows() As Data.DataRow = dtHeader.Select("TipoDeCargo='VARIABLE' AND TipoDeConcepto='RENTA'")
                                        If rows IsNot Nothing Then
                                            If rows.Length > 0 Then
                                                MessageBox.Show("Aviso: Concepto VARIABLE/RENTA ya está capturado en los Conceptos, solo se puede una RENTA, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                            End If
                                        End If
                                    End If
                                End If

                        End Select
                    Else
                        ' With no rent type, both the charge and the concept are cleared, yet
                        ' execution still continues to Return True.
                        MessageBox.Show("Debe capturar campo [Tipo de Renta] del Encabezado del contrato.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Parent.objDocumentUI.WriteinHeaderField("TipoDeCargo", "") 'Reset Tipo de Cargo....
                        Parent.objDocumentUI.WriteinHeaderField("TipoDeConcepto", "") 'Reset Tipo de Concepto....
                    End If

                End If

            End If

            ' This is also reached when the principal document or the grandparent is Nothing, so
            ' those cases count as valid.
            Return True
        Catch ex As Exception
            ' After an error is shown, the function ends without a Return and yields False.
            MessageBox.Show(String.Format("GSM_Contratos_ValidaConceptos: {0}", ex.Message))
        End Try

    End Function


End Class
