' Loads the general accounting configuration record of the "eConfigGral" book and maps it onto
' CLS_GeneralConfigInfo. The constructor takes the global system connection string when one is
' set. Each instance method resolves the header table name at run time through
' DataLayer.Functions.GetHeaderTableName and throws if none is found. It then selects every row
' with num_doc > 0 and uses only the first. GetEntityObject(Row), which is Shared, maps columns to
' properties. GetCtaBajaCoparmex instead reads the first column whose name contains "Baja".
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBook.DataLayer.Sinf
    Public Class CLS_GeneralConfigDAL
        ''' <summary>
        ''' Used only in the exception messages; the lookups pass the literal "eConfigGral"
        ''' themselves.
        ''' </summary>
        Public Const BookName As String = "eConfigGral"
        Public Const HeaderTableName As String = "eConfigGral"
        Public Property ConnectionString As String

        ''' <summary>
        ''' ConnectionString stays Nothing when the global config or its SystemConnectionString is
        ''' missing or empty, and every later lookup then receives Nothing.
        ''' </summary>
        Public Sub New()
            ''se reviso que se tuviera un valor valida que no fuera vacio
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then

                If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString.ToString
                End If
            End If
        End Sub
        ''' <summary>
        ''' Returns Nothing when the query yields Nothing or no qualifying row, otherwise the mapped
        ''' first row. It throws when no header table name is found for the book.
        ''' </summary>
        Public Function GetEntityObject() As Minetra.CoreFoundation.eBook.EntityObjects.Sinf.CLS_GeneralConfigInfo
            Dim objFieldValueInfo As Minetra.CoreFoundation.eBook.EntityObjects.Sinf.CLS_GeneralConfigInfo = Nothing
            ' This local variable shadows the class constant HeaderTableName, so the query uses
            ' the name resolved for this connection rather than the constant.
            Dim HeaderTableName As String = DataLayer.Functions.GetHeaderTableName("eConfigGral", ConnectionString)
            If Not String.IsNullOrEmpty(HeaderTableName) Then

                ' The query has no ORDER BY, so when several rows have num_doc > 0, the server's
                ' row order decides which one becomes Rows(0).
                Dim strSQL As String = String.Format("SELECT * FROM {0} WHERE num_doc > 0", HeaderTableName)
                Dim dtb As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSQL, ConnectionString)
                If dtb IsNot Nothing Then
                    If dtb.Rows.Count > 0 Then
                        ' Mapping is delegated to the Shared overload, which also throws if a
                        ' named column is absent from the result.
                        objFieldValueInfo = GetEntityObject(dtb.Rows(0))
                    Else
                        ' Returning early here gives the same result as falling through with
                        ' objFieldValueInfo still Nothing.
                        Return Nothing
                    End If
                End If
            Else
                ' An empty or Nothing table name means the book's header table could not be
                ' resolved. The message names BookName.
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}. Favor de instalar CxC.", BookName))
            End If
            Return objFieldValueInfo
        End Function

        ''' <summary>
        ''' Returns String.Empty when there are no rows, when no column name contains "Baja", or
        ''' when the first such column holds DBNull. It throws under the same missing-table
        ''' condition as GetEntityObject.
        ''' </summary>
        Public Function GetCtaBajaCoparmex() As String
            Dim value As String = String.Empty
            Dim HeaderTableName As String = DataLayer.Functions.GetHeaderTableName("eConfigGral", ConnectionString)
            If Not String.IsNullOrEmpty(HeaderTableName) Then

                ' This repeats the GetEntityObject query, so only Rows(0) matters here as well.
                Dim strSQL As String = String.Format("SELECT * FROM {0} WHERE num_doc > 0", HeaderTableName)
                Dim dtb As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strSQL, ConnectionString)
                If dtb IsNot Nothing Then
                    If dtb.Rows.Count > 0 Then
                        ''se recorre la tabla de cta baja coparmex
                        For Each column As DataColumn In dtb.Columns
                            ''se valida que columna puede ser para cta baja coparmex
                            If column.ColumnName.Contains("Baja") Then
                                ''se consigue valor
                                If Not IsDBNull(dtb.Rows(0).Item(column.ColumnName)) Then value = CType(dtb.Rows(0).Item(column.ColumnName), String)
                                ' The loop stops at the first matching column even when its value
                                ' is DBNull, so a later "Baja" column is never tried and the
                                ' result stays String.Empty.
                                Exit For
                            End If
                        Next
                    End If
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}. Favor de instalar CxC.", BookName))
            End If
            Return value
        End Function

        ''' <summary>
        '''     Obtiene un objeto desde el datarow de la tabla
        ''' </summary>
        ''' <param name="Row"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetEntityObject(Row As DataRow) As Minetra.CoreFoundation.eBook.EntityObjects.Sinf.CLS_GeneralConfigInfo
            If Row IsNot Nothing Then
                Dim objFieldValueInfo As New Minetra.CoreFoundation.eBook.EntityObjects.Sinf.CLS_GeneralConfigInfo()
                With objFieldValueInfo
                    ' In this first block, a DBNull column leaves the property as the new
                    ' CLS_GeneralConfigInfo initialised it; nothing is assigned.
                    If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))
                    If Not IsDBNull(Row("CveCtaIva16")) Then .CveCtaIva16 = CType(Row("CveCtaIva16"), String)
                    If Not IsDBNull(Row("CveCtaIva11")) Then .CveCtaIva11 = CType(Row("CveCtaIva11"), String)
                    If Not IsDBNull(Row("CveCtaIva0")) Then .CveCtaIva0 = CType(Row("CveCtaIva0"), String)
                    If Not IsDBNull(Row("CveCtaIvaExento")) Then .CveCtaIvaExento = CType(Row("CveCtaIvaExento"), String)
                    If Not IsDBNull(Row("CveCtaMayorClientes")) Then .CveCtaMayorClientes = CType(Row("CveCtaMayorClientes"), String)
                    If Not IsDBNull(Row("CveCtaMayorProdcts")) Then .CveCtaMayorProdcts = CType(Row("CveCtaMayorProdcts"), String)
                    If Not IsDBNull(Row("CveCtaDescuento")) Then .CveCtaDescuento = CType(Row("CveCtaDescuento"), String)
                    If Not IsDBNull(Row("CveCtaIngresoPolizaApertura")) Then .CveCtaIngresoPolizaApertura = CType(Row("CveCtaIngresoPolizaApertura"), String)
                    If Not IsDBNull(Row("CveCtaPagoPolizaApertura")) Then .CveCtaPagoPolizaApertura = CType(Row("CveCtaPagoPolizaApertura"), String)
                    ' Flag-like columns such as AfectaIVAenPagosCxC are read as String, so their
                    ' stored value passes through as text rather than being converted to Boolean.
                    If Not IsDBNull(Row("AfectaIVAenPagosCxC")) Then .AfectaIVAenPagosCxC = CType(Row("AfectaIVAenPagosCxC"), String)
                    If Not IsDBNull(Row("CveCtaIvaTrasladado16")) Then .CveCtaIvaTrasladado16 = CType(Row("CveCtaIvaTrasladado16"), String)
                    If Not IsDBNull(Row("AfectaIVAenChequesCxP")) Then .AfectaIVAenChequesCxP = CType(Row("AfectaIVAenChequesCxP"), String)
                    If Not IsDBNull(Row("CveCtaIvaXacreeditar")) Then .CveCtaIvaXacreeditar = CType(Row("CveCtaIvaXacreeditar"), String)
                    ' The column and property names differ here: column CveCtaIvaXacreeditable
                    ' fills property CveCtaIvaAcreeditable.
                    If Not IsDBNull(Row("CveCtaIvaXacreeditable")) Then .CveCtaIvaAcreeditable = CType(Row("CveCtaIvaXacreeditable"), String)
                    If Not IsDBNull(Row("FiltraFacturasAPolizas")) Then .FiltraFacturasAPolizas = CType(Row("FiltraFacturasAPolizas"), String)
                    If Not IsDBNull(Row("CveFiltroFacturasAPolizas")) Then .CveFiltroFacturasAPolizas = CType(Row("CveFiltroFacturasAPolizas"), String)
                    If Not IsDBNull(Row("CveCtaISH")) Then .CveCtaISH = CType(Row("CveCtaISH"), String)
                    If Not IsDBNull(Row("CveCtaPropinaFront")) Then .CveCtaPropinaFront = CType(Row("CveCtaPropinaFront"), String)
                    If Not IsDBNull(Row("CveCtaMayorProveedores")) Then .CveCtaMayorProveedores = CType(Row("CveCtaMayorProveedores"), String)
                    If Not IsDBNull(Row("CveCtaGastoGeneral")) Then .CveCtaGastoGeneral = CType(Row("CveCtaGastoGeneral"), String)
                    If Not IsDBNull(Row("ctaEquivContpaqCLIENTES")) Then .ctaEquivContpaqCLIENTES = CType(Row("ctaEquivContpaqCLIENTES"), String)
                    If Not IsDBNull(Row("ctaEquivContpaqPROVEED")) Then .ctaEquivContpaqPROVEED = CType(Row("ctaEquivContpaqPROVEED"), String)
                    ' Unlike the neighbouring flags, this one is converted to Boolean, and a
                    ' stored value that CType cannot convert to Boolean throws
                    ' InvalidCastException.
                    If Not IsDBNull(Row("IsCuentaEquivalencia")) Then .IsCuentaEquivalencia = CType(Row("IsCuentaEquivalencia"), Boolean)
                    If Not IsDBNull(Row("idProyectoZalrevik")) Then .idProyectoZalrevik = CType(Row("idProyectoZalrevik"), String)
                    If Not IsDBNull(Row("idProyectoFacturak")) Then .idProyectoFacturak = CType(Row("idProyectoFacturak"), String)
                    If Not IsDBNull(Row("idProyectoCompras")) Then .idProyectoCompras = CType(Row("idProyectoCompras"), String)
                    If Not IsDBNull(Row("ResponsableCXC")) Then .ResponsableCXC = CType(Row("ResponsableCXC"), String)
                    If Not IsDBNull(Row("lFuncionamientoPantallaDOS")) Then .lFuncionamientoPantallaDOS = CType(Row("lFuncionamientoPantallaDOS"), String)
                    If Not IsDBNull(Row("lValidarUsuariosConectados")) Then .lValidarUsuariosConectados = CType(Row("lValidarUsuariosConectados"), String)
                    ' Converted to Integer; a non-numeric stored value throws instead of being
                    ' skipped.
                    If Not IsDBNull(Row("FolioPolizaApertura")) Then .FolioPolizaApertura = CType(Row("FolioPolizaApertura"), Integer)
                    ' The column and property names differ for this line and the next three:
                    ' FacturasAPolizasDolares, CveCtaDolaresComplem, CveCtaUtilidadPerdidaDolares
                    ' and lValidaConsolidaCierreApertura fill properties with different or longer
                    ' names.
                    If Not IsDBNull(Row("FacturasAPolizasDolares")) Then .FacturasAPolizasDolaresAsientoComplementaria = CType(Row("FacturasAPolizasDolares"), String)
                    If Not IsDBNull(Row("CveCtaDolaresComplem")) Then .CveCtaDolaresComplementariaClientes = CType(Row("CveCtaDolaresComplem"), String)
                    If Not IsDBNull(Row("CveCtaUtilidadPerdidaDolares")) Then .CveCtaUtilidadPerdidaDolares = CType(Row("CveCtaUtilidadPerdidaDolares"), String)
                    If Not IsDBNull(Row("lValidaConsolidaCierreApertura")) Then .lValidaConsolidado_CierreApertura = CType(Row("lValidaConsolidaCierreApertura"), String)

                    ' From here on, a DBNull column sets an explicit fallback instead of leaving
                    ' the default, so these string properties are never Nothing after mapping.
                    If Not IsDBNull(Row("CuentasOmitir")) Then .CuentasOmitir = CType(Row("CuentasOmitir"), String) Else .CuentasOmitir = ""
                    If Not IsDBNull(Row("CveCtaAjuste")) Then .CveCtaAjuste = CType(Row("CveCtaAjuste"), String) Else .CveCtaAjuste = ""
                    If Not IsDBNull(Row("CveCtaISR")) Then .CveCtaISR = CType(Row("CveCtaISR"), String) Else .CveCtaISR = ""
                    If Not IsDBNull(Row("CveCtaImpDerecho")) Then .CveCtaImpDerecho = CType(Row("CveCtaImpDerecho"), String) Else .CveCtaImpDerecho = ""
                    If Not IsDBNull(Row("CveCtaIvaRetenido")) Then .CveCtaIvaRetenido = CType(Row("CveCtaIvaRetenido"), String) Else .CveCtaIvaRetenido = ""
                    If Not IsDBNull(Row("CveCtaUtilidadUSD")) Then .CveCtaUtilidadUSD = CType(Row("CveCtaUtilidadUSD"), String) Else .CveCtaUtilidadUSD = ""
                    If Not IsDBNull(Row("CveCtaPerdidaUSD")) Then .CveCtaPerdidaUSD = CType(Row("CveCtaPerdidaUSD"), String) Else .CveCtaPerdidaUSD = ""

                    If Not IsDBNull(Row("CveFlujoPagosClientes")) Then .CveFlujoPagosClientes = CType(Row("CveFlujoPagosClientes"), String) Else .CveFlujoPagosClientes = ""
                    If Not IsDBNull(Row("CveFlujoPagosProv")) Then .CveFlujoPagosProv = CType(Row("CveFlujoPagosProv"), String) Else .CveFlujoPagosProv = ""

                    ' "" and String.Empty are the same value, so the CM fields fall back the same
                    ' way as the fields above.
                    If Not IsDBNull(Row("CMBanco")) Then .CMBanco = CType(Row("CMBanco"), String) Else .CMBanco = String.Empty ''CHEQPAQ
                    If Not IsDBNull(Row("CMRefBancaria")) Then .CMRefBancaria = CType(Row("CMRefBancaria"), String) Else .CMRefBancaria = String.Empty
                    If Not IsDBNull(Row("CMDirectorio")) Then .CMDirectorio = CType(Row("CMDirectorio"), String) Else .CMDirectorio = String.Empty
                    ' The fallback for a DBNull CMResponseWaitTime is 1, not 0; a stored value is
                    ' converted to Integer.
                    If Not IsDBNull(Row("CMResponseWaitTime")) Then .CMResponseWaitTime = CType(Row("CMResponseWaitTime"), Integer) Else .CMResponseWaitTime = 1


                    ' The order-account fields follow the same rule: text when present, "" when
                    ' the column is DBNull.
                    If Not IsDBNull(Row("CxCContabilizaCtasOrden")) Then .CxCContabilizaCtasOrden = CType(Row("CxCContabilizaCtasOrden"), String) Else .CxCContabilizaCtasOrden = ""
                    If Not IsDBNull(Row("CtaClienteOrden")) Then .CtaClienteOrden = CType(Row("CtaClienteOrden"), String) Else .CtaClienteOrden = ""
                    If Not IsDBNull(Row("CtaDevengarOrden")) Then .CtaDevengarOrden = CType(Row("CtaDevengarOrden"), String) Else .CtaDevengarOrden = ""
                    If Not IsDBNull(Row("CtaBancoOrden")) Then .CtaBancoOrden = CType(Row("CtaBancoOrden"), String) Else .CtaBancoOrden = ""

                    ' A DBNull CtaChequeraDefault becomes 0, and a stored value is converted to
                    ' Integer.
                    If Not IsDBNull(Row("CtaChequeraDefault")) Then .CtaChequeraDefault = CType(Row("CtaChequeraDefault"), Integer) Else .CtaChequeraDefault = 0

                End With
                Return objFieldValueInfo
            Else
                ' Raised only when Row is Nothing; the instance overload never reaches here
                ' because it passes Rows(0) of a table with at least one row.
                Throw New Exception("No recibí el parámetro correctamente.")
            End If
        End Function

    End Class
End Namespace
