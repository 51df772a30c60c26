' Validates the item grid row being edited on a purchase document: the item code, the authorised
' purchase quantity and the quantity to buy. Each function takes the late-bound client form and
' the edited control, and returns True when the control is not a DataGridView. Each reads the
' requisition, receipt and order type identifiers (ID_REQ, ID_RC, ID_OC) from the
' COM_Config_General book, loaded at document 1, and compares them with the form's TipoDeDocumento
' to choose which rules apply. False means the edit is rejected; a message box tells the user why.
' Code validation fills description, tax rates and price from the product master and price list,
' rejects repeated codes, and for orders and receipts then calls Compras_ValidaTotalesDet.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
Imports System.Windows.Forms
Imports System.Resources
Imports System.Runtime.InteropServices

Partial Public Class xBook


#Region "Aplicacion"

#Region "Compras"
    ''' <summary>
    ''' Returns True when the control is not a grid, when no document type is captured, or after a
    ''' successful validation. Returns False when the type lookup fails, the order has no supplier,
    ''' or the code is repeated. When Codigo is blank, when objDocumentUI is Nothing, or when the
    ''' outer catch runs, no Return is reached, so the function ends with the Boolean default,
    ''' False.
    ''' </summary>
    Private Shared Function Compras_ValidaClave(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim mDataGridView As System.Windows.Forms.DataGridView

        Dim Clave As String
        Dim ClaveSql As String
        Dim Cantidad As Double = 0.0
        Dim PrecioUnitario As Double = 0.0
        Dim Costo As Double = 0.0
        Dim Descripcion As String = ""
        Dim PorcIVA As Double = 0.0, PorcIEPS As Double = 0.0
        Dim strTipoDocto As String = ""
        Dim strSQL As String = ""
        Dim Book_Document As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        Dim strTable As String = ""

        Try
            ' Only grid edits are validated; any other control makes the function return True
            ' right away.
            mDataGridView = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        ' SetNumDocto(1) positions the config book on the record whose dtEnc row 0 holds the
        ' ID_REQ, ID_RC and ID_OC values that select the branches below.
        Book_Document = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("COM_Config_General"))
        Book_Document.SetNumDocto(1)
        strTipoDocto = ClientForm.objDocumentUI.GetFieldValue("TipoDeDocumento").ToString().Trim()
        ' A blank type or "0" counts as not captured; this returns True after the message, so the
        ' edit is not blocked.
        If strTipoDocto = "" Or strTipoDocto = "0" Then
            MessageBox.Show("Primero debe capturar Tipo de Documento", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End If

        Try
            ' Two checks: the first skips a null or empty cell, and the second skips a value that
            ' is only whitespace. Only a real code reaches the lookups.
            If Not String.IsNullOrEmpty(mDataGridView.CurrentRow.Cells("Codigo").Value) Then
                If mDataGridView.CurrentRow.Cells("Codigo").Value.ToString().Trim() <> "" Then
                    Clave = mDataGridView.CurrentRow.Cells("Codigo").Value
                    ' Single quotes are doubled because the code is spliced into SQL string
                    ' literals and dataset filters below. For example, A'1 becomes A''1.
                    ClaveSql = Clave.Replace("'", "''")
                    Try
                        ' Any conversion failure, such as an empty or non-numeric cell, leaves the
                        ' quantity at 0 rather than aborting validation.
                        Cantidad = mDataGridView.CurrentRow.Cells("Cantidad").Value
                    Catch ex As Exception
                        Cantidad = 0.0
                    End Try
                    If Not (ClientForm.objDocumentUI Is Nothing) Then
                        Dim cEstruct As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_BookDataset
                        Dim sTipo As String, sDocText As String, sFilter As String
                        sTipo = ClientForm.objDocumentUI.GetFieldValue("TipoDeDocumento").ToString().Trim()
                        sDocText = ClientForm.objDocumentUI.GetFieldValue("Documento").ToString().Trim()
                        ' A blank document number is normalised to "0".
                        If sDocText = "" Then sDocText = "0"

                        Dim nTipo As Decimal
                        ' The type is parsed with invariant culture, allowing only a sign and a
                        ' decimal point. "3" parses to 3, but "1,000" fails and returns False.
                        If Not Decimal.TryParse(sTipo, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, nTipo) Then
                            MsgBox(String.Format("Compras_ValidaClave. Error al obtener tipo de documento : {0}", String.Format("No fue posible encontrar el tipo Decimal documento {0}", sTipo)))
                            Return False
                        End If
                        ' The parsed number is written back in invariant form, so a type of 3
                        ' gives the filter "TipoDeDocumento = 3".
                        sFilter = String.Format("{0} = {1}", "TipoDeDocumento", nTipo.ToString(System.Globalization.CultureInfo.InvariantCulture))
                        cEstruct = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("COM_TipoDocumento", sFilter)
                        ' A missing dataset and an empty result are both turned into exceptions,
                        ' so they share one message that includes the filter, and one False
                        ' return.
                        Try
                            If IsNothing(cEstruct) Then
                                Throw New Exception(String.Format("No fue posible encontrar el tipo Decimal documento {0}", sTipo))
                            End If
                            If Not cEstruct.HeaderTable.Rows.Count > 0 Then
                                Throw New Exception(String.Format("No fue posible encontrar el tipo Decimal documento {0}", sTipo))
                            End If
                        Catch exT As Exception
                            MsgBox(String.Format("Compras_ValidaClave. Error al obtener tipo de documento : {0} Filtro: {1}", exT.Message, sFilter))
                            Return False
                        End Try
                        'Requisición de Compra
                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_REQ"), True) = 0 Then
                            ' Requisition branch (case-insensitive String.Compare against ID_REQ).
                            ' Only the description is filled. The query finds the header table of
                            ' the active eProduct block; if it returns no row or a blank name,
                            ' strTable stays empty.
                            strSQL = "select m.tab_enc from dbmaestra m " & _
                                       "inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq " & _
                                       "where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                            Dim dttTab_Enc As DataTable = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                            If Not dttTab_Enc Is Nothing AndAlso dttTab_Enc.Rows.Count > 0 Then
                                If dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                                    strTable = dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim
                                End If
                            End If

                            ' The catalog lookup only considers rows with num_doc > 0, matched on
                            ' the quote-escaped code.
                            strSQL = String.Format("select descripcion from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            Descripcion = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)
                            mDataGridView.CurrentRow.Cells("descripcion").Value = Descripcion

                        End If

                        'Recepcion de Compra
                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_RC"), True) = 0 Then
                            ' Receipt branch: the same description lookup, plus IVA and IEPS
                            ' percentages. No price is set here.
                            strSQL = "select m.tab_enc from dbmaestra m " & _
                                        "inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq " & _
                                        "where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                            Dim dttTab_Enc As DataTable = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                            If Not dttTab_Enc Is Nothing AndAlso dttTab_Enc.Rows.Count > 0 Then
                                If dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                                    strTable = dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim
                                End If
                            End If

                            strSQL = String.Format("select descripcion from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            Descripcion = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)
                            mDataGridView.CurrentRow.Cells("descripcion").Value = Descripcion


                            ' NOTA: NO SE VAN A TOMAR EN CUENTA LOS PRECIOS DE REQUISICION DE COMPRA.

                            strSQL = String.Format("select isnull(impuesto,0) from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            PorcIVA = CDbl(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
                            mDataGridView.CurrentRow.Cells("PorcIVA").Value = PorcIVA

                            strSQL = String.Format("select isnull(ieps,0) from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            PorcIEPS = CDbl(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
                            mDataGridView.CurrentRow.Cells("PorcIEPS").Value = PorcIEPS

                        End If

                        'Orden de Compra
                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_OC"), True) = 0 Then
                            ' Order branch: a supplier key is required, because the price list is
                            ' searched by article and supplier together.
                            Dim Proveedor As String = ClientForm.objDocumentUI.GetFieldValue("ClaveProveedor").ToString().Trim()
                            If Proveedor = "" Or Proveedor = String.Empty Then
                                MsgBox("Primero capturar RFC de Proveedor")
                                Return False
                            End If
                            strSQL = "select m.tab_enc from dbmaestra m " & _
                                        "inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq " & _
                                        "where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"

                            Dim dttTab_Enc As DataTable = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)

                            If Not dttTab_Enc Is Nothing AndAlso dttTab_Enc.Rows.Count > 0 Then
                                If dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim <> String.Empty Then
                                    strTable = dttTab_Enc.Rows(0)("TAB_ENC").ToString.Trim
                                End If
                            End If

                            strSQL = String.Format("select descripcion from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            Descripcion = SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)
                            mDataGridView.CurrentRow.Cells("descripcion").Value = Descripcion

                            'NOTA: PRECIOS
                            'PARA BUSCAR PRECIOS DE ORDEN DE COMPRA SE VA A BUSCAR EN LA TABLA COM_LISTAPRECIOS,  
                            'MEDIANTE EL CRITERIO DE CLAVEARTICULO Y PROVEEDOR

                            Dim clCompras_ListaPrecios As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
                            Dim sFilter_LP As String
                            ' Both values are quote-escaped before being spliced into the filter.
                            ' Code A'1 and supplier P1 give clavearticulo = 'A''1' and
                            ' claveproveedor= 'P1'.
                            sFilter_LP = "clavearticulo = '" & ClaveSql & "' and claveproveedor= '" & Proveedor.Replace("'", "''") & "'"
                            clCompras_ListaPrecios = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("COM_ListaPrecios", sFilter_LP)

                            ' Only the first matching price-list row is used. When nothing
                            ' matches, PrecioUnitario keeps whatever value the row already had.
                            If Not IsNothing(clCompras_ListaPrecios) AndAlso clCompras_ListaPrecios.HeaderTable.Rows.Count > 0 Then
                                mDataGridView.CurrentRow.Cells("PrecioUnitario").Value = clCompras_ListaPrecios.HeaderTable.Rows(0)("PrecioArticulo")
                            End If
                            ' A blank document number counts as 0 and takes the catalog IVA.
                            ' Non-numeric text makes CInt throw, which ends in the outer catch.
                            Dim NumDoc As Integer = If(String.IsNullOrWhiteSpace(ClientForm.txtNumDoc.Text), 0, CInt(ClientForm.txtNumDoc.Text))
                            If NumDoc = 0 Then
                                strSQL = String.Format("select isnull(impuesto,0) from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                                PorcIVA = CDbl(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
                            Else
                                ' For a numbered document, the detail table of the form's own book
                                ' block is looked up by bookId, so the stored line can be
                                ' consulted.
                                Dim strBookId As String = ClientForm.bookId.ToString()
                                Dim strTab_Det As String = String.Empty
                                Dim dttTab_Det As DataTable
                                strSQL = String.Format("SELECT M.TAB_DET FROM DBMAESTRA M INNER JOIN DBCONF_BLOQ BLOQ ON M.CVE_BLOQ = BLOQ.CVE_BLOQ WHERE BLOQ.CVE_BLOQ = {0} AND BLOQ.ESTATUS = 'A' AND BLOQ.FOL_INIT > 0;", strBookId)
                                dttTab_Det = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                                ' If no detail table is found, PorcIVA keeps its initial 0.0 and
                                ' is written as 0.
                                If Not dttTab_Det Is Nothing AndAlso dttTab_Det.Rows.Count > 0 Then
                                    If dttTab_Det.Rows(0)("TAB_DET").ToString.Trim <> String.Empty Then
                                        strTab_Det = dttTab_Det.Rows(0)("TAB_DET").ToString.Trim
                                        Dim strStrId As String = mDataGridView.CurrentRow.Cells("IdDet").Value.ToString()
                                        strSQL = String.Format("SELECT CODIGO, PORCIVA FROM {0} WHERE IDDET > 0 AND NUM_DOC = {1} AND IDDET = {2}", strTab_Det, NumDoc, strStrId)
                                        Dim resultDt As DataTable = SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                                        If Not resultDt Is Nothing AndAlso resultDt.Rows.Count > 0 AndAlso Clave = resultDt.Rows(0)("CODIGO").ToString.Trim Then
                                            ' The trimmed text is converted implicitly to Double;
                                            ' a non-numeric value throws into the outer catch.
                                            PorcIVA = resultDt.Rows(0)("PORCIVA").ToString.Trim
                                        Else
                                            strSQL = String.Format("select isnull(impuesto,0) from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                                            PorcIVA = CDbl(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
                                        End If
                                    End If
                                End If
                            End If
                            mDataGridView.CurrentRow.Cells("PorcIVA").Value = PorcIVA

                            ' IEPS always comes from the catalog, even on saved documents.
                            strSQL = String.Format("select isnull(ieps,0) from " & strTable & " where num_doc > 0 and CLAVE = '{0}';", ClaveSql)
                            PorcIEPS = CDbl(SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString))
                            mDataGridView.CurrentRow.Cells("PorcIEPS").Value = PorcIEPS
                        End If

                        Dim DoctoOrigen As String = ClientForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString().Trim()
                        Try
                            ' Scans every other row for the same code. The empty first branch
                            ' skips the current row, and DBNull codes are ignored.
                            For Each mRow As DataGridViewRow In mDataGridView.Rows
                                If mRow.Index = mDataGridView.CurrentRow.Index Then
                                ElseIf Not IsDBNull(mRow.Cells("Codigo").Value) Then
                                    If mRow.Cells("Codigo").Value = Clave Then
                                        'Para Orden de Compra, No se valida Clave repetida si el parámetro "Doctos Origen" está capturado con un valor diferente de 0
                                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_OC"), True) = 0 AndAlso DoctoOrigen <> "0" Then
                                            Exit For
                                        Else
                                            MsgBox(String.Format("Codigo de Articulo ya fue capturado : {0} ", Clave))
                                            Return False
                                        End If
                                    End If
                                End If
                            Next
                        Catch exR As Exception
                            ' strSQL still holds the last query run above, so the message shows
                            ' that query rather than anything from the scan.
                            MsgBox(String.Format("Compras_ValidaClave. Error al buscar clave repetida : {0} sql: {1}", exR.Message, strSQL))
                            Return False
                        End Try
                        ' For orders and receipts, row totals are recalculated once the code is
                        ' accepted. That call's result is not used, and True is returned
                        ' regardless.
                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_OC"), True) = 0 Then
                            Compras_ValidaTotalesDet(ClientForm, ClaveControl)
                        End If

                        'Recepcion de Compra
                        If String.Compare(cEstruct.HeaderTable.Rows(0)("TipoDeDocumento"), Book_Document.dtEnc.Rows(0)("ID_RC"), True) = 0 Then
                            Compras_ValidaTotalesDet(ClientForm, ClaveControl)
                        End If

                        Return True

                    Else
                        ' Reached only when objDocumentUI is Nothing. After the message, control
                        ' falls through to the default False.
                        MessageBox.Show(String.Format("Compras_ValidaClave: {0}", "No se puede evaluar Valor Null"))
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any unexpected error, such as an invalid column name or a conversion failure, is
            ' reported along with the last SQL text, and the function returns the default False.
            MsgBox(String.Format("Compras_ValidaClave. Error : {0}: {1}", ex.Message, strSQL))
        End Try
    End Function

    ''' <summary>
    ''' Applies only to receipts, where ID_RC equals the captured type. It rejects a negative
    ''' authorised quantity and, when DoctoOrigen is "0", copies that quantity into Cantidad. Other
    ''' document types, a non-grid control or an empty cell return True. Errors end in the catch
    ''' with the default False.
    ''' </summary>
    Private Shared Function Compras_ValidaCantAutCompra(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim mDataGridView As System.Windows.Forms.DataGridView
        Try
            mDataGridView = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            Dim TAB_ENC As New DataTable()
            Dim DT_Art As New DataTable()
            Dim strTipoDocto As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            Dim strDoctoOrigen As String = ClientForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim
            Dim book_document As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("COM_Config_General"))
            Dim CantAutCompra As Double = 0, Minimo As Double = 0, Maximo As Double = 0, Existencia As Double = 0

            ' Selects config record 1 so dtEnc row 0 supplies ID_RC; the guard below tolerates a
            ' missing or empty dtEnc by simply returning True.
            book_document.SetNumDocto(1)

            '  RECEPCION DE COMPRA
            If Not book_document.dtEnc Is Nothing AndAlso book_document.dtEnc.Rows.Count > 0 Then
                If book_document.dtEnc.Rows(0)("ID_RC") = strTipoDocto Then

                    If Not String.IsNullOrEmpty(mDataGridView.CurrentRow.Cells("CantAutCompra").Value) Then
                        If mDataGridView.CurrentRow.Cells("CantAutCompra").Value.ToString().Trim() <> "" Then

                            ' These cells are converted to Double even though only CantAutCompra
                            ' drives the result. A DBNull or non-numeric value in any of them
                            ' throws and ends in the catch.
                            Minimo = mDataGridView.CurrentRow.Cells("Minimo").Value
                            Maximo = mDataGridView.CurrentRow.Cells("Maximo").Value
                            Existencia = mDataGridView.CurrentRow.Cells("Existencia").Value
                            CantAutCompra = mDataGridView.CurrentRow.Cells("CantAutCompra").Value

                            If CantAutCompra < 0 Then
                                MsgBox("El campo Cant. Aut Compra no puede contener negativos.")
                                Return False
                            End If
                            ' Only without an origin document does the authorised quantity become
                            ' the line quantity. For example, DoctoOrigen "0" with CantAutCompra 5
                            ' sets Cantidad to 5; any other origin leaves Cantidad unchanged.
                            If strDoctoOrigen = "0" Then
                                mDataGridView.CurrentRow.Cells("Cantidad").Value = CantAutCompra
                            End If

                        End If
                    End If

                End If
            End If

            Return True
        Catch ex As Exception
            ' No Return follows the message, so a failure yields False and the edit is rejected.
            MsgBox(String.Format("Compras_ValidaCantidadAutComprar. Error : {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Applies only to requisitions, and only when the CantSurtir column is visible. It rejects a
    ''' negative purchase quantity, warns when projected stock falls outside the minimum–maximum
    ''' range without rejecting, and copies the quantity to CantReqCompra. Returns True otherwise;
    ''' errors return the default False.
    ''' </summary>
    Private Shared Function Compras_ValidaCantidadAComprar(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim mDataGridView As System.Windows.Forms.DataGridView
        Try
            mDataGridView = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            Dim TAB_ENC As New DataTable()
            Dim DT_Art As New DataTable()
            Dim strTipoDocto As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            Dim book_document As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("COM_Config_General"))
            Dim CantCompra As Double = 0, Minimo As Double = 0, Maximo As Double = 0, Existencia As Double = 0, CantSurtir As Double = 0

            book_document.SetNumDocto(1)

            ' REQUISICION DE COMPRA
            If Not book_document.dtEnc Is Nothing AndAlso book_document.dtEnc.Rows.Count > 0 Then
                ' A hidden CantSurtir column switches the whole check off, even for requisitions.
                If book_document.dtEnc.Rows(0)("ID_REQ") = strTipoDocto AndAlso mDataGridView.Columns("CantSurtir").Visible Then

                    ' Both CantCompra and Cantidad must be non-empty before any cell is converted.
                    ' Otherwise the row is accepted untouched.
                    If Not String.IsNullOrEmpty(mDataGridView.CurrentRow.Cells("CantCompra").Value) Then
                        If mDataGridView.CurrentRow.Cells("CantCompra").Value.ToString().Trim() <> "" Then
                            If Not String.IsNullOrEmpty(mDataGridView.CurrentRow.Cells("Cantidad").Value) Then
                                If mDataGridView.CurrentRow.Cells("Cantidad").Value.ToString().Trim() <> "" Then

                                    CantSurtir = mDataGridView.CurrentRow.Cells("CantSurtir").Value
                                    Existencia = mDataGridView.CurrentRow.Cells("Existencia").Value
                                    CantCompra = mDataGridView.CurrentRow.Cells("CantCompra").Value
                                    If CantCompra < 0 Then
                                        MsgBox("El campo Cant. A Comprar no puede contener negativos.")
                                        Return False
                                    End If

                                    Minimo = mDataGridView.CurrentRow.Cells("Minimo").Value
                                    Maximo = mDataGridView.CurrentRow.Cells("Maximo").Value

                                    ' Warnings need both limits above zero; a zero minimum or
                                    ' maximum disables them. Projected stock is CantCompra plus
                                    ' available stock (Existencia minus CantSurtir). With
                                    ' Existencia 10, CantSurtir 4, CantCompra 3 and Minimo 12, the
                                    ' projection is 9, so it recommends 12−6=6. With CantCompra 20
                                    ' and Maximo 20, the projection is 26, so it recommends 14.
                                    If Minimo > 0 AndAlso Maximo > 0 Then
                                        If (CantCompra + (Existencia - CantSurtir)) < Minimo Then
                                            MsgBox("Se recomienda capturar " & (Minimo - (Existencia - CantSurtir)).ToString & " para alcanzar el stock mínimo")
                                        End If
                                        If (CantCompra + (Existencia - CantSurtir)) > Maximo Then
                                            MsgBox("Se recomienda capturar " & (Maximo - (Existencia - CantSurtir)).ToString & " para no rebasar el stock máximo")
                                        End If
                                    End If
                                    ' The quantity is copied whether or not a warning was shown,
                                    ' since the warnings are advice only.
                                    mDataGridView.CurrentRow.Cells("CantReqCompra").Value = CantCompra

                                End If
                            End If
                        End If
                    End If

                End If
            End If

            Return True

        Catch ex As Exception
            ' The message names this function; no Return follows, so a failure yields False.
            MsgBox(String.Format("Compras_ValidaCantidadAComprar. Error : {0}", ex.Message))
        End Try
    End Function


#End Region


#End Region

End Class
