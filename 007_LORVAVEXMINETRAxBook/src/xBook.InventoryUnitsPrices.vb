' Validation hooks for editing rows in inventory document grids. Each one casts the control to a
' DataGridView, reads the current row, and returns True to let the edit stand or False to reject
' it. The three database-backed checks share the same steps. They turn the form's TipodeDocumento
' into the EntradaSalida flag from INV_TipoDocumento. They find the product catalogue table
' through dbmaestra/dbconf_bloq. Then they read the item's row by CLAVE. Settings such as ID_SC,
' TopeDePrecios and PorcTolerancia come from document number 1 of INV_Config_General.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.eBOOK.eBookDTO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.eBOOK.Classes.Common
Imports System.ServiceModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK

Partial Public Class xBook


    ''' <summary>
    ''' Applies only to outgoing documents ("S") whose type equals the configured ID_SC. It caps the
    ''' row's Cantidad at the item's theoretical unit stock plus the quantity this same document
    ''' already holds for the item. On every other path it returns True.
    ''' </summary>
    Public Shared Function Inventarios_ValidaUnidadSalida(ClientForm, ClaveControl) As Boolean

        Dim grid As DataGridView
        Dim ClaveBloqueo As String = ""
        Dim Existencia, Salida As Double
        Dim TipoDocumento, NumDocumento As String
        Dim UnidodEntradaSalida As String

        ' A control that is not a DataGridView makes the check pass instead of failing.
        Try
            grid = DirectCast(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        ' Only rows with both Cantidad and Codigo filled are checked. A blank value in either
        ' skips to the final Return True.
        If Not String.IsNullOrEmpty(grid.CurrentRow.Cells("Cantidad").Value) Then
            If grid.CurrentRow.Cells("Cantidad").Value.ToString.Trim <> "" Then
                If Not (String.IsNullOrEmpty(grid.CurrentRow.Cells("Codigo").Value)) Then
                    If grid.CurrentRow.Cells("Codigo").Value.ToString.Trim <> "" Then

                        ' The general configuration is positioned on record 1 before dtEnc is
                        ' read. Its ID_SC column picks the single document type that this stock
                        ' limit applies to.
                        Dim var_Conf_General As New CLS_Book_Document(New CLS_Book().GetBook("INV_Config_General"))
                        var_Conf_General.SetNumDocto(1)
                        Dim TDdoc As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
                        ' Without a document type, the INV_TipoDocumento filter below cannot be
                        ' built. The user is told and the edit is let through.
                        If TDdoc = "" Or TDdoc = "0" Then
                            MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return True
                        End If
                        Try
                            TipoDocumento = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
                            NumDocumento = ClientForm.objDocumentUI.GetFieldValue("Documento").ToString.Trim
                            ' A document not yet numbered uses "0", so CDec still succeeds. The
                            ' detail query then matches no saved lines for it.
                            If NumDocumento = "" Then NumDocumento = "0"
                            ' The invariant culture keeps "." as the decimal separator in the
                            ' filter, whatever the workstation's regional settings.
                            Dim WhereCond1 As String = String.Format("{0} = {1}", _
                                                                     "TipodeDocumento", _
                                                                     CDec(TipoDocumento).ToString(Globalization.CultureInfo.InvariantCulture)
                                                                    )
                            Try
                                Dim ds1 As New CLS_BookDataset(
                                "INV_TipoDocumento", WhereCond1)
                                ' EntradaSalida is the type's direction flag. This method acts on
                                ' "S", and the price checks act on "E".
                                UnidodEntradaSalida = ds1.HeaderTable.Rows(0)("EntradaSalida")
                            Catch exTDoc As Exception
                                MsgBox(String.Format("Inventarios_ValidaUnidadSalida. Error al obtener tipo de documento : {0} Filtro: {1}", exTDoc.Message, WhereCond1))
                                Return False
                            End Try

                            If UnidodEntradaSalida.ToUpper = "S" Then
                                Dim ID_SC As Integer = var_Conf_General.dtEnc.Rows(0)("ID_SC")
                                ' Any outgoing type other than ID_SC is accepted at once.
                                If TipoDocumento = ID_SC Then
                                    If Not (String.IsNullOrEmpty(grid.CurrentRow.Cells("Cantidad").Value)) Then
                                        If grid.CurrentRow.Cells("Cantidad").Value.ToString.Trim <> "" Then
                                            Dim Clave As String = grid.CurrentRow.Cells("Codigo").Value
                                            Dim strSQL As String = ""
                                            Dim dt As New DataTable

                                            ' The catalogue table name is looked up at run time.
                                            ' It is dbmaestra.tab_enc for the active 'eProduct'
                                            ' block with an initial folio above zero. If no row or
                                            ' an empty name comes back, ClaveBloqueo keeps its
                                            ' empty initial value.
                                            strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                                            dt = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                                            If Not dt Is Nothing Then
                                                If dt.Rows.Count > 0 Then
                                                    If dt.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then ClaveBloqueo = dt.Rows(0)("TAB_ENC").ToString.Trim
                                                End If
                                            End If

                                            ' Salida is the quantity already stored for this item
                                            ' on this same saved document, with ISNULL turning a
                                            ' null quantity into 0. Adding it back below counts
                                            ' those units as available, so a saved line is not
                                            ' held against the stock twice.
                                            strSQL = String.Format("SELECT isnull(INV_DOCUMENTOGENERALDET.Cantidad,0) as cantidad  " &
                                                                   "FROM INV_DOCUMENTOGENERALENC INNER JOIN  " &
                                                                   "INV_DOCUMENTOGENERALDET ON INV_DOCUMENTOGENERALENC.CVE_ENC = INV_DOCUMENTOGENERALDET.CVE_ENC  " &
                                                                   "WHERE(INV_DOCUMENTOGENERALENC.Documento = {0})  and INV_DOCUMENTOGENERALDET.codigo = '{1}'  AND INV_DOCUMENTOGENERALENC.TIPODEDOCUMENTO = {2} ",
                                                                    CDec(NumDocumento).ToString(Globalization.CultureInfo.InvariantCulture), Replace(Clave, "'", "''"), CDec(TipoDocumento).ToString(Globalization.CultureInfo.InvariantCulture))
                                            Salida = CDbl(EVRERA.DataAccess.SqlHelper.ExecuteScalar(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString))

                                            ' Exis_TeorU is the item's theoretical stock in units.
                                            ' Only catalogue rows with num_doc > 0 are read, and
                                            ' quotes in the code are doubled before it is
                                            ' embedded.
                                            strSQL = String.Format("select isnull(Exis_TeorU,0) as Exis_TeorU from " & ClaveBloqueo & " where num_doc > 0 and CLAVE = '{0}';", Replace(Clave, "'", "''"))
                                            Existencia = CDbl(EVRERA.DataAccess.SqlHelper.ExecuteScalar(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString))

                                            Dim Unidades As Double = grid.CurrentRow.Cells("Cantidad").Value

                                            ' Both sides are rounded to 4 decimals, so values that
                                            ' differ only by floating-point noise are not
                                            ' rejected. For example, stock 10 and already-saved 3
                                            ' allow 13. Typing 15 shows "Solo puede dar salida a
                                            ' 13 unidades.", sets the cell to 13 and returns
                                            ' False.
                                            If Math.Round(Unidades, 4) > Math.Round(Existencia + Salida, 4) Then
                                                MsgBox(String.Format("Solo puede dar salida a {0} unidades.", Math.Round(Existencia + Salida, 4)))
                                                ' The cell gets the unrounded limit, so the row
                                                ' shows the maximum allowed quantity at once.
                                                grid.CurrentRow.Cells("Cantidad").Value = Existencia + Salida
                                                Return False
                                            End If
                                        End If
                                    End If
                                Else
                                    Return True
                                End If
                            End If
                            Return True
                        Catch ex As Exception
                            MsgBox(String.Format("Inventarios_ValidaUnidadSalida. Error : {0}", ex.Message))
                            Return True
                        End Try
                    End If
                End If
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks the transfer quantity in Unidades against the Existencia value already shown in the
    ''' same row. No database access is involved.
    ''' </summary>
    Private Shared Function Inventarios_ValidaUnidadTraspaso(ClientForm, ClaveControl) As Boolean

        Dim grid As DataGridView
        Dim Unidades, Existencia As Double

        Try
            grid = DirectCast(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            If Not String.IsNullOrEmpty(grid.CurrentRow.Cells("Unidades").Value) Then
                If grid.CurrentRow.Cells("Unidades").Value.ToString.Trim <> "" Then
                    ' Both values are converted implicitly. A non-numeric Existencia cell raises
                    ' here and lands in the Catch.
                    Unidades = grid.CurrentRow.Cells("Unidades").Value
                    Existencia = grid.CurrentRow.Cells("Existencia").Value
                    ' As in the outgoing check, rounding to 4 decimals keeps tiny differences from
                    ' triggering the message. For example, Unidades 5.00001 against Existencia 5
                    ' passes.
                    If Math.Round(Unidades, 4) > Math.Round(Existencia, 4) Then
                        MsgBox(String.Format("Solo puede traspasar {0} unidades.", Math.Round(Existencia, 4)))
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaClaveTraspaso. Error : {0}", ex.Message))
            ' Exit Function inside the Catch returns the Boolean default, False. Here an error
            ' rejects the edit, unlike the outgoing check.
            Exit Function
        End Try

    End Function

#Region "Funciones"

    ''' <summary>
    ''' For incoming ("E") document types, asks for confirmation when the unit price falls outside
    ''' the item's PrecioMinimo..PrecioMaximo. The Yes/No answer becomes the result.
    ''' </summary>
    Private Shared Function Inventarios_ValidaPrecioMinimoYMaximo(ClientForm, ClaveControl) As Boolean
        Dim Clave As String
        Dim PrecioMinimo As Double
        Dim PrecioMaximo As Double
        Dim TipoDocumento As String
        Dim grid As DataGridView
        Dim row As DataRow
        Dim Precio As Double


        Try
            grid = DirectCast(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            ' A current row without a readable Codigo lets the edit pass.
            Clave = grid.CurrentRow.Cells("Codigo").Value
        Catch ex As Exception
            Return True
        End Try

        ' Exit Function here returns False when the form has no document UI.
        If ClientForm.objDocumentUI Is Nothing Then Exit Function

        Dim strSQL As String = ""
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        TipoDocumento = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim

        Try
            Dim WhereCond1 As String = String.Format("{0} = {1}", _
                                                    "TipodeDocumento", _
                                                    CDec(TipoDocumento).ToString(Globalization.CultureInfo.InvariantCulture)
            )
            Dim ds1 As New CLS_BookDataset(
            "INV_TipoDocumento", WhereCond1)
            ' TipoDocumento is reused from this point. It now holds the direction flag, not the
            ' type number.
            TipoDocumento = ds1.HeaderTable.Rows(0)("EntradaSalida")
        Catch exTDoc As Exception
            MsgBox(String.Format("Inventarios_ValidaPrecioU. Error al obtener tipo de documento : {0} SQL: {1}", exTDoc.Message, strSQL))
            Return False
        End Try

        If TipoDocumento.ToUpper.Trim = "E" Then
            strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
            dt1 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            ' The catalogue table found above is queried for the item's full row. The limits are
            ' read from its first row.
            strSQL = String.Format("select * from " & dt1.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", Replace(Clave, "'", "''"))
            dt2 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

            If Not dt2 Is Nothing Then
                If dt2.Rows.Count > 0 Then
                    Try
                        row = dt2.Rows(0)
                        Precio = grid.CurrentRow.Cells("PrecioUnitario").Value

                        ' These conversions have no DBNull check. A null limit converts from an
                        ' empty string and fails. The Catch below reports it, and the method falls
                        ' through to Return True.
                        PrecioMinimo = CDbl(row.Item("PrecioMinimo").ToString)
                        PrecioMaximo = CDbl(row.Item("PrecioMaximo").ToString)

                        ' The minimum is tested first. For example, with limits 10..20 a price of
                        ' 25 gets the maximum prompt: Yes returns True and No returns False.
                        If (Precio < PrecioMinimo Or Precio > PrecioMaximo) Then
                            If Precio < PrecioMinimo Then
                                Return (MsgBox(String.Format("Precio menor que el mínimo definido: {0} ¿Continuar? S/N", PrecioMinimo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                            Else
                                Return (MsgBox(String.Format("Precio mayor que el máximo definido: {0} ¿Continuar? S/N", PrecioMaximo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                            End If
                        End If


                    Catch ex As Exception
                        MsgBox("Error al determinar el rango de precios para este artículo. Error" & ex.Message)
                    End Try

                End If
            End If
        End If

        Return True
    End Function

    Private Shared Function ClaveCorrecta(ClientForm) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Runs up to three stages on the current row. First, when TopeDePrecios is "S" on incoming
    ''' documents, it applies the min/max price limits. Next it reads the item's reference cost from
    ''' the catalogue. Finally, on incoming documents, it compares the entered price with that cost
    ''' against PorcTolerancia.
    ''' </summary>
    Private Shared Function Inventarios_ValidaPrecioU(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean

        Dim Clave As String
        Dim Cantidad, UltimoPrecio, PrecioFinalPorcTotal As Double
        Dim PrecioMinimo As Double = 0
        Dim PrecioMaximo As Double = 0
        Dim TipoDocumento As String
        Dim PorcTolerancia As Double
        Dim grid As DataGridView
        Dim dt1 As DataTable
        Dim dt2 As DataTable
        Dim row As DataRow
        Dim Precio As Double

        Try
            grid = DirectCast(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            Clave = grid.CurrentRow.Cells("Codigo").Value
        Catch ex As Exception
            Return True
        End Try

        Try
            If Not (String.IsNullOrEmpty(grid.CurrentRow.Cells("Codigo").Value)) Then
                If grid.CurrentRow.Cells("Codigo").Value.ToString.Trim <> "" Then
                    Try
                        ' A non-numeric or empty Cantidad is taken as 0 instead of aborting.
                        Cantidad = CDbl(grid.CurrentRow.Cells("Cantidad").Value)
                    Catch ex As Exception
                        Cantidad = 0
                    End Try
                    If ClientForm.objDocumentUI Is Nothing Then Return True
                    Dim strSQL As String = ""
                    ' TipoDocumento starts as the type number and is replaced below by its
                    ' EntradaSalida flag.
                    TipoDocumento = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim

                    Try
                        Dim WhereCond1 As String = String.Format("{0} = {1}",
                                                                "TipodeDocumento",
                                                                CDec(TipoDocumento).ToString(Globalization.CultureInfo.InvariantCulture))
                        Dim ds1 As New CLS_BookDataset("INV_TipoDocumento", WhereCond1)
                        TipoDocumento = ds1.HeaderTable.Rows(0)("EntradaSalida")
                    Catch exTDoc As Exception
                        MsgBox(String.Format("Inventarios_ValidaPrecioU. Error al obtener tipo de documento : {0} SQL: {1}", exTDoc.Message, strSQL))
                        Return False
                    End Try

                    ' The price limits apply only to incoming types and only when the
                    ' configuration's TopeDePrecios flag is "S".
                    If TipoDocumento IsNot Nothing AndAlso TipoDocumento.ToUpper.Trim = "E" Then
                        Dim conf As New CLS_Book_Document(New CLS_Book().GetBook("INV_Config_General"))
                        conf.SetNumDocto(1)
                        If conf.dtEnc.Rows(0)("TopeDePrecios") = "S" Then
                            strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                            dt1 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                            strSQL = String.Format("select * from " & dt1.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", Replace(Clave, "'", "''"))
                            dt2 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                            If Not dt2 Is Nothing Then
                                If dt2.Rows.Count > 0 Then
                                    Try
                                        PrecioMinimo = 0.0
                                        PrecioMaximo = 0.0
                                        row = dt2.Rows(0)
                                        Precio = grid.CurrentRow.Cells("PrecioUnitario").Value

                                        ' Null limits stay at 0. With a null PrecioMaximo, any
                                        ' positive price counts as above the maximum and brings up
                                        ' the prompt.
                                        If Not IsDBNull(row.Item("PrecioMinimo")) Then
                                            PrecioMinimo = CDbl(row.Item("PrecioMinimo").ToString)
                                        End If

                                        If Not IsDBNull(row.Item("PrecioMaximo")) Then
                                            PrecioMaximo = CDbl(row.Item("PrecioMaximo").ToString)
                                        End If

                                        If (Precio < PrecioMinimo Or Precio > PrecioMaximo) Then
                                            If Precio < PrecioMinimo Then
                                                If (MsgBox(String.Format("Precio menor que el mínimo definido: {0} ¿Continuar? S/N", PrecioMinimo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                                    ' After a Yes, users at level 1 are accepted
                                                    ' directly. For anyone else, the result is whatever
                                                    ' ClaveCorrecta returns.
                                                    If Not EVRERA.GLOBAL.gUsuario.Nivel = 1 Then
                                                        Return ClaveCorrecta(ClientForm)
                                                    Else
                                                        Return True
                                                    End If
                                                Else
                                                    ' Answering No rejects the price, and the cost
                                                    ' stages below are not reached.
                                                    Return False
                                                End If
                                            Else
                                                If (MsgBox(String.Format("Precio mayor que el máximo definido: {0} ¿Continuar? S/N", PrecioMaximo.ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                                                    If Not EVRERA.GLOBAL.gUsuario.Nivel = 1 Then
                                                        Return ClaveCorrecta(ClientForm)
                                                    Else
                                                        Return True
                                                    End If
                                                Else
                                                    Return False
                                                End If
                                            End If

                                        End If
                                    Catch ex As Exception
                                        ' A failure while reading the limits is only reported.
                                        ' Execution continues to the reference-cost stage.
                                        MsgBox("Error al determinar el rango de precios para este artículo. Error" & ex.Message)
                                    End Try
                                End If
                            End If
                        End If
                    End If

                    ' This lookup runs for every document direction. An item missing from the
                    ' catalogue makes the method return False, even on outgoing documents.
                    Try
                        strSQL = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                        dt1 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                        strSQL = String.Format("select * from " & dt1.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", Replace(Clave, "'", "''"))
                        dt2 = EVRERA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                        If Not dt2 Is Nothing Then
                            If dt2.Rows.Count > 0 Then
                                row = dt2.Rows(0)
                                Try
                                    ' Ult_Prec is the starting value. When unit stock is positive,
                                    ' it is replaced by the average cost exis_teorC / exis_teorU.
                                    ' For example, 500 / 20 gives 25. Any conversion error sets it
                                    ' to 0, which turns off the tolerance check below.
                                    UltimoPrecio = CDbl(row.Item("Ult_Prec").ToString)

                                    If CDbl(row.Item("exis_teorU").ToString) > 0 Then
                                        UltimoPrecio = CDbl(row.Item("exis_teorC").ToString) / CDbl(row.Item("exis_teorU").ToString)
                                    End If
                                Catch ex As Exception
                                    UltimoPrecio = 0
                                End Try
                            Else
                                Return False
                            End If
                        Else
                            Return False
                        End If
                    Catch ex As Exception
                        MsgBox(String.Format("Inventarios_ValidaPrecioU. Error al obtener Ultimo Precio : {0} sql: {1}", ex.Message, strSQL))
                        Return False
                    End Try


                    Try
                        If TipoDocumento IsNot Nothing AndAlso TipoDocumento.ToUpper.Trim = "E" Then
                            ' The tolerance check needs an incoming type and a positive reference
                            ' cost. Otherwise the method goes straight to Return True.
                            If UltimoPrecio > 0 Then
                                Dim var_Conf_General As New CLS_Book_Document(New CLS_Book().GetBook("INV_Config_General"))
                                var_Conf_General.SetNumDocto(1)

                                'Validar diferencia de porcentaje en costo unitario
                                PorcTolerancia = CDbl(var_Conf_General.dtEnc.Rows(0)("PorcTolerancia"))
                                Precio = grid.CurrentRow.Cells("PrecioUnitario").Value

                                ' The deviation is a percentage of the entered price, not of the
                                ' reference cost. For example, a reference of 100 and a price of
                                ' 110 give 10 * 100 / 110 ≈ 9.09. With PorcTolerancia 10 that
                                ' passes. A price of 90 gives -11.11, made positive as 11.11, so
                                ' the prompt appears.
                                PrecioFinalPorcTotal = ((Precio - UltimoPrecio) * 100) / Precio
                                PrecioFinalPorcTotal = IIf((PrecioFinalPorcTotal >= 0), PrecioFinalPorcTotal, PrecioFinalPorcTotal * -1)

                                If (PrecioFinalPorcTotal > PorcTolerancia) Then
                                    ' The prompt shows the reference cost rounded to 5 decimals.
                                    ' Yes keeps the price and No rejects it.
                                    Return (MsgBox(String.Format("Precio muy diferente al promedio: {0} Correcto S/N?", Math.Round(UltimoPrecio, 5).ToString), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                                End If

                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(String.Format("Inventarios_ValidaPrecioU. Error al calular porcentaje de tolerancia : {0} sql: {1}", ex.Message, strSQL))
                        Return False
                    End Try

                    ' Reached when no stage rejected the price or asked a question, or when a
                    ' confirmation already passed.
                    Return True
                End If
            End If

            ' Reached only when Codigo is blank. After the message, the function ends without a
            ' Return and yields False, as it also does after the Catch below.
            MessageBox.Show(String.Format("Inventarios_ValidaPrecioU: {0}", "No se puede evaluar Valor Null"))

        Catch ex As Exception
            MsgBox(String.Format("Inventarios_ValidaPrecioU. Error : {0}", ex.Message))
        End Try

    End Function



#End Region

End Class
