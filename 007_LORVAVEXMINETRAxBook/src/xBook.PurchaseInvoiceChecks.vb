' Field-validation handlers for purchase documents, added to the xBook partial class. Each one
' receives a late-bound client form, which exposes objDocumentUI field values, txtnumdoc or a
' grid, and the control being validated. It returns True to accept the value or False to reject
' it. The purchase checks read document 1 of the COM_Config_General book for its ID_RC and ID_OC
' codes. They compare those codes with the form's TipodeDocumento to decide which rules apply,
' then query supplier, catalog and price-list data and may show message boxes asking the user to
' confirm. When an outer Catch runs, the message is shown and, because no value is returned, the
' function ends with the Boolean default False.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.FocusOne
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports CLS_Book = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
Imports CLS_Book_Document = LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
Partial Public Class xBook
#Region "METODOS COMPRAS"

#Region "COMPRA - FACTURAR"
    ''' <summary>
    ''' Accepts the branch in the ExpedidoEn field only if the current login has a row in the
    ''' user-branch table whose Sucursal matches it. If that table is not configured or has no rows
    ''' at all, there is no restriction and the result is True.
    ''' </summary>
    Private Shared Function Facturak_ValidaSucursalXUsuario(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Try
            ' An empty ExpedidoEn means there is nothing to check, so the value is accepted before
            ' any database access.
            If String.IsNullOrEmpty(ClientForm.objDocumentUI.GetFieldValue("ExpedidoEn")) Then
                Return True
            End If
            Dim sucursal As String = ClientForm.objDocumentUI.GetFieldValue("ExpedidoEn").ToString.Trim
            Dim sql As String, userAlmacen As String = gUsuario.Login
            Dim regla As New CLS_MAESTRA With {.ConnectionString = CONFIG.CONN_STRING_BOOK}
            ' Resolves the physical header table behind the eFact_UserSucursal definition; an
            ' empty name means the feature is not set up, so the check is skipped.
            Dim usrSucursal As String = regla.GetHeaderTableName("eFact_UserSucursal")
            If String.IsNullOrEmpty(usrSucursal) Then
                Return True
            End If
            sql = String.Format("select * from {0} where num_doc>0 ", usrSucursal)
            Dim dt As New DataTable
            dt = SqlHelper.ExecuteDatatable(sql, CONFIG.CONN_STRING_BOOK)
            ' The first query only tests whether any assignment exists at all, so an empty table
            ' accepts every user instead of blocking everyone.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then 'Si hay registros
                ' Single quotes in the login are doubled so the name stays inside its quoted SQL
                ' literal.
                sql = String.Format("select * from {0} where num_doc>0 and AsignadoAUsuario='{1}'", usrSucursal, Replace(userAlmacen, "'", "''"))
                dt = SqlHelper.ExecuteDatatable(sql, CONFIG.CONN_STRING_BOOK)
                Dim TieneAcceso As Boolean = False
                For Each dr As DataRow In dt.Rows
                    ' The stored Sucursal is compared untrimmed against the trimmed field value,
                    ' so a row with padding like "01 " will not match "01".
                    If dr.Item("Sucursal").ToString = sucursal Then
                        TieneAcceso = True
                    End If
                Next
                If Not TieneAcceso Then 'Si no tiene acceso al almacen avisar
                    MessageBox.Show("Este Usuario (" & userAlmacen & ") no tiene acceso a esta sucursal.", "Sin acceso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Else
                Return True
            End If
            Return True
        Catch ex As Exception
            MsgBox(String.Format("Compras_ValidaFolioProv. Error : {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Blocks changing the department on a document of the ID_RC type once it has been saved with a
    ''' source document. It compares the form's ClaveDepartamen with the value stored in
    ''' COM_DocumentoGeneral for the same document number.
    ''' </summary>
    Private Shared Function Compras_ValidaClaveDepartamento(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Try
            Dim TipoDocumento As String = ""
            Dim ClaveDepartamento As String = ""
            Dim NumDoctoOrigen As String = ""
            Dim Numdoc As Integer = 0

            TipoDocumento = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
            ClaveDepartamento = ClientForm.objDocumentUI.GetFieldValue("ClaveDepartamen").ToString.Trim
            NumDoctoOrigen = ClientForm.objDocumentUI.GetFieldValue("DoctoOrigen").ToString.Trim

            Dim ConfigGeneralBook As CLS_Book = New CLS_Book()
            Dim ConfigGeneralDocument As CLS_Book_Document = New CLS_Book_Document(ConfigGeneralBook.GetBook("COM_Config_General"))
            Dim Query As String = ""
            ' The general configuration is a single record, read as document number 1.
            ConfigGeneralDocument.SetNumDocto(1)
            If ConfigGeneralDocument.dtEnc IsNot Nothing AndAlso ConfigGeneralDocument.dtEnc.Rows.Count > 0 AndAlso ConfigGeneralDocument.dtEnc.Rows(0).Item("ID_RC") = TipoDocumento Then
                If ClientForm.txtnumdoc.text.trim <> String.Empty Then
                    ' A non-numeric document number makes Convert.ToInt32 throw, which ends in the
                    ' Catch and yields False.
                    Numdoc = Convert.ToInt32(ClientForm.txtnumdoc.text.trim) '--el Convert es generico
                    ' Only saved documents (number above 0) whose DoctoOrigen is not "0" are
                    ' checked. A new document or one without an origin can take any department.
                    If Numdoc > 0 And NumDoctoOrigen <> "0" Then
                        Dim DocumentoOrden As CLS_Book_Document = New CLS_Book_Document(ConfigGeneralBook.GetBook("COM_DocumentoGeneral"))
                        DocumentoOrden.SetNumDocto(Numdoc)
                        If DocumentoOrden.dtEnc IsNot Nothing AndAlso DocumentoOrden.dtEnc.Rows.Count > 0 Then
                            ' If the stored document cannot be loaded (no header row), the change
                            ' is allowed.
                            If DocumentoOrden.dtEnc.Rows(0).Item("ClaveDepartamen") <> ClaveDepartamento Then
                                MsgBox("No se puede cambiar el departamento, ya ha sido guardado previamente con el valor " & DocumentoOrden.dtEnc.Rows(0).Item("ClaveDepartamen"))
                                Return False
                            End If
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(String.Format("Compras_ValidaFolioProv. Error : {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' On a grid edit for an ID_RC document, fills PrecioUnitario in the current row. It finds the
    ''' supplier's RFC from the supplier folio, then looks up the price list for the row's article
    ''' and that RFC. It returns True whenever it completes, so it never rejects the edit itself.
    ''' </summary>
    Private Shared Function Compras_ValidaFolioProv(ByVal ClientForm As Object, ByVal ClaveControl As Object) As Boolean
        Dim FolioProveedor As Integer = 0
        Dim CodigoArticulo As String = ""
        Dim ControlGrid As DataGridView

        Try
            ' A control that is not a DataGridView makes the cast fail; the handler then accepts
            ' without doing anything.
            ControlGrid = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            ' The cell text is converted implicitly to Integer, so an empty or non-numeric folio,
            ' or a missing cell or row, throws here and the handler returns True without any
            ' lookup.
            FolioProveedor = ControlGrid.CurrentRow.Cells("FolioProveedor").Value.ToString
            CodigoArticulo = ControlGrid.CurrentRow.Cells("Codigo").Value.ToString
        Catch ex As Exception
            Return True
        End Try

        Try
            Dim TipoDocumento As String = ""
            TipoDocumento = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim

            Dim ConfigGeneralBook As CLS_Book = New CLS_Book()
            Dim ConfigGeneralDocument As CLS_Book_Document = New CLS_Book_Document(ConfigGeneralBook.GetBook("COM_Config_General"))
            Dim Query As String = ""
            ConfigGeneralDocument.SetNumDocto(1)
            ' Proceeds only when the document type equals ID_RC in the general configuration.
            If ConfigGeneralDocument.dtEnc IsNot Nothing AndAlso ConfigGeneralDocument.dtEnc.Rows.Count > 0 AndAlso ConfigGeneralDocument.dtEnc.Rows(0).Item("ID_RC") = TipoDocumento Then
                If Not String.IsNullOrEmpty(ControlGrid.CurrentRow.Cells("Codigo").Value) AndAlso ControlGrid.CurrentRow.Cells("Codigo").Value.ToString.Trim <> "" _
                    AndAlso Not String.IsNullOrEmpty(ControlGrid.CurrentRow.Cells("FolioProveedor").Value) AndAlso ControlGrid.CurrentRow.Cells("FolioProveedor").Value.ToString.Trim <> "" Then
                    Dim CaracteristicaEsSuppiler As String = ""
                    Dim RFC As String = ""
                    ' Finds the code of the active eSupplier block; supplier headers live in a
                    ' table named dbenc followed by that code. For example, code 12 gives dbenc12.
                    Query = String.Format("SELECT CVE_BLOQ FROM DBCONF_BLOQ WHERE DES_BLOQ = '{0}' AND ESTATUS = '{1}'", "eSupplier", "A")
                    CaracteristicaEsSuppiler = CStr(SqlHelper.ExecuteScalar(Query, CONFIG.SystemConnectionString))

                    Query = String.Format("select RFC from dbenc{0} where num_doc = '{1}'", CaracteristicaEsSuppiler.ToString, FolioProveedor)
                    RFC = CStr(SqlHelper.ExecuteScalar(Query, CONFIG.SystemConnectionString))

                    ' The price-list filter matches on article code and supplier RFC, both with
                    ' single quotes doubled, and only the first matching row is used.
                    Dim PreciosProveedorDataseter As CLS_BookDataset = New CLS_BookDataset("COM_ListaPrecios", "clavearticulo = '" & Replace(CodigoArticulo, "'", "''") & "' and claveproveedor= '" & Replace(RFC, "'", "''") & "'")
                    Dim PrecioProveedor As Double = 0
                    ' A missing list entry or a price of 0 clears PrecioUnitario to DBNull, so the
                    ' user must type the price.
                    If PreciosProveedorDataseter.HeaderTable IsNot Nothing AndAlso PreciosProveedorDataseter.HeaderTable.Rows.Count > 0 AndAlso PreciosProveedorDataseter.HeaderTable.Rows(0).Item("PrecioArticulo") <> 0 Then
                        PrecioProveedor = PreciosProveedorDataseter.HeaderTable.Rows(0).Item("PrecioArticulo")
                        ControlGrid.Rows(ControlGrid.CurrentRow.Index).Cells("PrecioUnitario").Value = PrecioProveedor
                    Else
                        ControlGrid.Rows(ControlGrid.CurrentRow.Index).Cells("PrecioUnitario").Value = DBNull.Value
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(String.Format("Compras_ValidaFolioProv. Error : {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Validates the unit price on the current grid row. It first checks the catalog min/max range
    ''' when TopeDePrecios is "S" for ID_OC documents. It then compares the price with the last
    ''' price-list price against PorcTolerancia. For ID_OC documents the supplier comes from
    ''' ClaveProveedor on the header; for ID_RC documents it comes from the row's FolioProveedor.
    ''' </summary>
    Private Shared Function Compras_ValidaPrecioU(ByVal ClientForm, ByVal ClaveControl) As Boolean
        Dim codigo As String
        Dim cantidad As Double = 0
        Dim DGVX As DataGridView

        Try
            DGVX = CType(ClaveControl, DataGridView)
        Catch ex As Exception
            Return True
        End Try

        Try
            ' CStr on a DBNull cell throws and leads to acceptance, whereas a Nothing or blank
            ' code falls through to the "Null" message at the end and yields False.
            codigo = CStr(DGVX.CurrentRow.Cells("Codigo").Value)
        Catch ex As Exception
            Return True
        End Try

        Try
            If Not String.IsNullOrEmpty(DGVX.CurrentRow.Cells("Codigo").Value) AndAlso DGVX.CurrentRow.Cells("Codigo").Value.ToString.Trim <> "" Then
                Try
                    cantidad = DGVX.CurrentRow.Cells("Cantidad").Value
                Catch ex As Exception
                    cantidad = 0
                End Try

                If ClientForm.objDocumentUI Is Nothing Then
                    Return True
                End If
                Dim Sql As String = ""
                Dim TipoDocumento As String = ClientForm.objDocumentUI.GetFieldValue("TipodeDocumento").ToString.Trim
                Dim TipoDocumentoOrdenCompra As Double = 0
                Try
                    ' The document type is parsed with invariant culture so the filter text is
                    ' built with a dot decimal separator regardless of the machine's locale. For
                    ' example, "3" becomes the filter "TipodeDocumento = 3".
                    Dim TipoDocumentoValor As Decimal = Decimal.Parse(TipoDocumento, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
                    Dim Filtro As String = String.Format("{0} = {1}", "TipodeDocumento", TipoDocumentoValor.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    Dim dsTipoDocumentos As CLS_BookDataset = New CLS_BookDataset("COM_TipoDocumento", Filtro)
                    ' The type number read back from COM_TipoDocumento is later compared, through
                    ' ToString, with the ID_OC and ID_RC configuration values. For example, 3
                    ' becomes "3". A missing row throws and the edit is rejected.
                    TipoDocumentoOrdenCompra = dsTipoDocumentos.HeaderTable.Rows(0).Item("TipodeDocumento")
                Catch ex As Exception
                    MsgBox(String.Format("Compras_ValidaPrecioU. Error al obtener tipo de documento : {0} SQL: {1}", ex.Message, Sql))
                    Return False
                End Try

                Dim ConfigGeneralBook As CLS_Book = New CLS_Book()
                Dim ConfigGeneralDocument As CLS_Book_Document = New CLS_Book_Document(ConfigGeneralBook.GetBook("COM_Config_General"))
                'Obtener reglas de configuración
                ConfigGeneralDocument.SetNumDocto(1)
                'Validar precio mayor al costo record de la lista de precio.
                If ConfigGeneralDocument.dtEnc.Rows(0).Item("TopeDePrecios") = "S" AndAlso ConfigGeneralDocument.dtEnc.Rows(0).Item("ID_OC") = TipoDocumentoOrdenCompra.ToString Then
                    Dim dtTabEncX As DataTable, dtCat As DataTable, drCat As DataRow
                    Dim pmin As Double, pmax As Double, precio As Double
                    ' Finds the header table of the active eProduct catalog; only the first
                    ' returned row is used, and no row makes the indexer throw, caught at the
                    ' tolerance handler's level.
                    Sql = "select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'eProduct' and bloq.estatus = 'A' and bloq.fol_init > 0;"
                    dtTabEncX = SqlHelper.ExecuteDatatable(Sql, CONFIG.SystemConnectionString)
                    ' Looks up the catalog entry by CLAVE to get its PrecioMinimo and PrecioMaximo
                    ' limits.
                    Sql = String.Format("select * from " & dtTabEncX.Rows(0)("TAB_ENC").ToString.Trim & " where num_doc > 0 and CLAVE = '{0}';", Replace(codigo, "'", "''"))
                    dtCat = SqlHelper.ExecuteDatatable(Sql, CONFIG.SystemConnectionString)
                    If dtCat IsNot Nothing AndAlso dtCat.Rows.Count > 0 Then
                        Try
                            'Inicializar valores
                            pmin = 0 : pmax = Double.MaxValue
                            ' Without limits the range is 0 to Double.MaxValue, so only a negative
                            ' price fails. A limit that is DBNull leaves that side open.
                            drCat = dtCat.Rows(0)
                            precio = DGVX.CurrentRow.Cells("PrecioUnitario").Value()
                            'Obtener precios límite
                            If Not IsDBNull(drCat("PrecioMinimo")) Then
                                pmin = drCat("PrecioMinimo").ToString()
                            End If
                            If Not IsDBNull(drCat("PrecioMaximo")) Then
                                pmax = drCat("PrecioMaximo").ToString()
                            End If
                            'Validar
                            If precio < pmin Or precio > pmax Then
                                ' Out-of-range prices need the user to confirm. A user whose Nivel
                                ' is not 1 must then also pass ClaveCorrecta, and its result
                                ' decides the edit. Declining rejects the edit.
                                If precio < pmin Then
                                    If MsgBox(String.Format("Precio menor que el mínimo definido: {0} ¿Continuar? S/N", pmin.ToString()), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        If gUsuario.Nivel <> 1 Then
                                            Return ClaveCorrecta(ClientForm)
                                        Else
                                            Return True
                                        End If
                                    Else
                                        Return False
                                    End If
                                Else
                                    If MsgBox(String.Format("Precio mayor que el máximo definido: {0} ¿Continuar? S/N", pmax.ToString()), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        If gUsuario.Nivel <> 1 Then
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
                            ' A failure while reading limits or the price only warns. Execution
                            ' continues to the tolerance check rather than rejecting.
                            MsgBox("Error al determinar el rango de precios para este artículo. Error" + ex.Message)
                        End Try
                    End If
                End If

                Try
                    ' Tolerance check for ID_OC documents, reached when the price was in range or
                    ' the range check did not apply.
                    If ConfigGeneralDocument.dtEnc.Rows(0).Item("ID_OC") = TipoDocumentoOrdenCompra.ToString Then
                        Dim ClaveProveedor As String = ClientForm.objDocumentUI.GetFieldValue("ClaveProveedor").ToString.Trim
                        ' The header supplier key is required because it selects the price-list
                        ' row.
                        If ClaveProveedor = "" Or ClaveProveedor = String.Empty Then
                            MsgBox("Primero capturar RFC de Proveedor")
                            Return False
                        End If

                        Dim UltimoPrecioProveedor As CLS_BookDataset = New CLS_BookDataset("COM_ListaPrecios", "clavearticulo = '" & Replace(codigo, "'", "''") & "' and claveproveedor= '" & Replace(ClaveProveedor, "'", "''") & "'")
                        Dim PrecioProveedor As Double = 0
                        ' No price-list row, or a stored price of 0, skips the tolerance check and
                        ' lets the ID_RC test below decide.
                        If UltimoPrecioProveedor.HeaderTable IsNot Nothing AndAlso UltimoPrecioProveedor.HeaderTable.Rows.Count > 0 AndAlso UltimoPrecioProveedor.HeaderTable.Rows(0).Item("PrecioArticulo") <> 0 Then
                            PrecioProveedor = UltimoPrecioProveedor.HeaderTable.Rows(0).Item("PrecioArticulo")
                            Dim PorcentajeTolerancia As Double, UltimoPrecio As Double, PorcentajeError As Double
                            PorcentajeTolerancia = ConfigGeneralDocument.dtEnc.Rows(0).Item("PorcTolerancia")
                            UltimoPrecio = DGVX.CurrentRow.Cells("PrecioUnitario").Value
                            ' The deviation is taken relative to the entered price, not the list
                            ' price. For example, entered 110 and list 100 gives 10*100/110 =
                            ' 9.09%. Entered 0 with a non-zero list price gives an infinite
                            ' deviation, so the prompt always appears.
                            PorcentajeError = ((UltimoPrecio - PrecioProveedor) * CDec(100)) / UltimoPrecio
                            ' The absolute value makes prices below and above the list price count
                            ' the same way. For example, entered 90 and list 100 gives -11.1%,
                            ' which becomes 11.1%.
                            PorcentajeError = IIf(PorcentajeError >= 0, PorcentajeError, PorcentajeError * -1)
                            If PorcentajeError > PorcentajeTolerancia Then
                                ' Exceeding PorcTolerancia asks the user. The answer (Yes = True)
                                ' is returned at once, so the ID_RC check below is not reached.
                                Return (MsgBox(String.Format("Precio sobrepasa el porcentaje de tolerancia: {0}%, respecto al último precio: {1}. Correcto S/N?", Math.Round(PorcentajeTolerancia, 5).ToString(), Math.Round(PrecioProveedor, 5)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                            End If
                        End If
                    End If
                    ' Same tolerance rule for ID_RC documents, but the supplier comes from the
                    ' row's FolioProveedor through the eSupplier table, as in
                    ' Compras_ValidaFolioProv.
                    If ConfigGeneralDocument.dtEnc IsNot Nothing AndAlso ConfigGeneralDocument.dtEnc.Rows.Count > 0 AndAlso ConfigGeneralDocument.dtEnc.Rows(0).Item("ID_RC") = TipoDocumentoOrdenCompra.ToString Then
                        ' A blank folio, including a DBNull cell whose text is empty, rejects the
                        ' edit with a request to enter the supplier first.
                        If String.Empty <> DGVX.CurrentRow.Cells("FolioProveedor").Value.ToString Then
                            If DGVX.CurrentRow.Cells("FolioProveedor").Value.ToString.Trim <> "" Then
                                ' The folio cell is converted to Integer, so non-numeric text
                                ' throws and the edit is rejected through the Catch below.
                                Dim FolioProveedor As Integer = DGVX.CurrentRow.Cells("FolioProveedor").Value, CaracteristicaEsSuppiler As String = "", RFC As String = ""
                                Sql = String.Format("SELECT CVE_BLOQ FROM DBCONF_BLOQ WHERE DES_BLOQ = '{0}' AND ESTATUS = '{1}'", "eSupplier", "A")
                                CaracteristicaEsSuppiler = CStr(SqlHelper.ExecuteScalar(Sql, CONFIG.SystemConnectionString))
                                Sql = String.Format("select RFC from dbenc{0} where num_doc = '{1}'", CaracteristicaEsSuppiler.ToString, FolioProveedor)
                                RFC = CStr(SqlHelper.ExecuteScalar(Sql, CONFIG.SystemConnectionString))

                                Dim PreciosProveedorDataseter As CLS_BookDataset = New CLS_BookDataset("COM_ListaPrecios", "clavearticulo = '" & Replace(codigo, "'", "''") & "' and claveproveedor= '" & Replace(RFC, "'", "''") & "'")
                                Dim PrecioProveedor As Double = 0
                                If PreciosProveedorDataseter.HeaderTable IsNot Nothing AndAlso PreciosProveedorDataseter.HeaderTable.Rows.Count > 0 AndAlso PreciosProveedorDataseter.HeaderTable.Rows(0).Item("PrecioArticulo") <> 0 Then
                                    PrecioProveedor = PreciosProveedorDataseter.HeaderTable.Rows(0).Item("PrecioArticulo")
                                    Dim PorcentajeTolerancia As Double, UltimoPrecio As Double, PorcentajeError As Double
                                    PorcentajeTolerancia = ConfigGeneralDocument.dtEnc.Rows(0).Item("PorcTolerancia")
                                    UltimoPrecio = DGVX.CurrentRow.Cells("PrecioUnitario").Value
                                    PorcentajeError = ((UltimoPrecio - PrecioProveedor) * CDec(100)) / UltimoPrecio
                                    PorcentajeError = IIf(PorcentajeError >= 0, PorcentajeError, PorcentajeError * -1)

                                    If PorcentajeError > PorcentajeTolerancia Then
                                        Return (MsgBox(String.Format("Precio sobrepasa el porcentaje de tolerancia: {0}%, respecto al último precio: {1}. Correcto S/N?", Math.Round(PorcentajeTolerancia, 5).ToString(), Math.Round(PrecioProveedor, 5)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
                                    End If
                                End If
                            Else
                                MsgBox("Primero capturar Campo Proveedor")
                                Return False
                            End If
                        Else
                            MsgBox("Primero capturar Campo Proveedor")
                            Return False
                        End If
                    End If
                    ' Reached when no rule applied or the price was within tolerance.
                    Return True
                Catch ex As Exception
                    ' Any lookup or conversion failure in the tolerance checks rejects the edit
                    ' and shows the last SQL text built.
                    MsgBox(String.Format("Compras_ValidaPrecioU. Error al calcular porcentaje de tolerancia : {0} sql: {1}", ex.Message, Sql))
                    Return False
                End Try
            End If
            ' Reached only when the article code is blank. After the message, the function ends
            ' without a return value and so yields False.
            MessageBox.Show(String.Format("Compras_ValidaPrecioU: {0}", "No se puede evaluar Valor Null"))
        Catch ex As Exception
            MsgBox(String.Format("Compras_ValidaPrecioU. Error : {0}", ex.Message))
        End Try
    End Function
#End Region

#End Region

End Class
