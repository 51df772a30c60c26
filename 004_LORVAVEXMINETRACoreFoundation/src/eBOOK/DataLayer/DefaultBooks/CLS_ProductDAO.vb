' Reads and writes product records of the "eProduct" book, mapping rows of its database header
' table to CLS_ProductInfo objects and back. Each read first resolves the book's physical header
' table name (through CLS_MAESTRA or Functions.GetHeaderTableName), formats a SQL string against
' that table, runs it through SqlHelper or a caller's transaction, and turns each returned DataRow
' into an entity with the protected row-mapping GetEntityObject. Writes go the other way: Insert
' and Update turn an entity into a list of CLS_FieldValues and pass it to Functions.InsertinBook
' or Functions.UpdateinBook. The ConnectionString property, filled from global configuration at
' construction, is the state shared by most methods. Every query except the lookup by Id adds a
' num_doc > 0 condition, so rows with a zero or negative key never come back from them.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBOOK.DataLayer.DefaultBooks

    Public Class CLS_ProductDAO

        ''' <summary>
        ''' Logical book name passed to each lookup of this book's header table and to
        ''' InsertinBook/UpdateinBook; the physical table name is resolved from it at run time
        ''' rather than written into the SQL.
        ''' </summary>
        Public Const BookName As String = "eProduct"

        ''' <summary>
        ''' Used by most queries here; CreateIndexProductosNUM_DOCAndClave instead takes its own
        ''' ConnectionString parameter, which shadows this property inside that method.
        ''' </summary>
        Public Property ConnectionString As String

#Region "Constructor"

        ''' <summary>
        ''' Leaves ConnectionString as Nothing when the global CONFIG object is missing or its
        ''' SystemConnectionString is null or empty, so callers must then set the property before
        ''' any query that uses it. The outer check comes first so the inner member access never
        ''' runs on a missing CONFIG.
        ''' </summary>
        Public Sub New()
            If Not PROCNASA.[GLOBAL].CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Loads one product by its num_doc key and returns Nothing when no row matches. Throws if
        ''' the book has no header table. Unlike the other lookups there is no num_doc &gt; 0
        ''' condition, so a zero or negative Id is queried as given; for example, Id 15 yields
        ''' "select * from &lt;table&gt; where num_doc = 15;".
        ''' </summary>
        Public Overridable Function GetEntityObject(ByVal Id As Long) As CLS_ProductInfo
            Dim Record As CLS_ProductInfo = Nothing
            ' The CLS_MAESTRA instance is bound to this DAO's connection string, so the table name
            ' comes from the same database the query below reads.
            Dim book As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTableName As String = book.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTableName) Then
                Dim _sql As String = String.Format("select * from {0} where num_doc = {1};", HeaderTableName, Id)
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(_sql, ConnectionString)
                ' A Nothing table and an empty table are treated alike and leave Record as
                ' Nothing; only the first row is mapped.
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Record = GetEntityObject(dt.Rows(0))
                Else
                    'No encontré registro.
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book [{0}].", BookName))
            End If
            Return Record
        End Function

        ''' <summary>
        ''' Loads one product by its code, held in the column named by
        ''' ModConstants.FieldConstants.Code. Returns Nothing when no row matches and throws when
        ''' the header table name cannot be resolved. If several rows share the code, only the first
        ''' row returned is mapped, and since there is no ORDER BY, which row that is depends on the
        ''' database.
        ''' </summary>
        Public Overridable Function GetEntityObject(ByVal Clave As String) As CLS_ProductInfo
            Dim Record As CLS_ProductInfo = Nothing
            Dim book As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTableName As String = book.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTableName) Then
                ' The code passes through sqlEscape before being wrapped in single quotes, and
                ' num_doc > 0 limits the match to rows with positive keys.
                Dim _sql As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0;", HeaderTableName, ModConstants.FieldConstants.Code, PROCNASA.Funciones.sqlEscape(Clave))
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(_sql, ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Record = GetEntityObject(dt.Rows(0))
                Else
                    'No encontré registro.
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book [{0}].", BookName))
            End If
            Return Record
        End Function

        ''' <summary>
        ''' Converts one DataRow into a new CLS_ProductInfo, reading columns by fixed names, so a
        ''' row that lacks any of these columns raises an exception from Row.Item. Both public
        ''' lookups and both FindBy overloads depend on it. A Nothing row throws instead of
        ''' returning Nothing.
        ''' </summary>
        Protected Overridable Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductInfo
            Dim Record As CLS_ProductInfo = Nothing

            If Not Row Is Nothing Then
                Record = New CLS_ProductInfo
                With Record
                    ' Numeric columns are assigned only when they are not DBNull, so a null leaves
                    ' the property at whatever value the CLS_ProductInfo constructor gives it.
                    If Not IsDBNull(Row.Item("NUM_DOC")) Then
                        .Id = CLng(Row.Item("NUM_DOC"))
                    End If
                    If Not IsDBNull(Row.Item("IdCategoria")) Then
                        .CategoryId = CInt(Row.Item("IdCategoria"))
                    End If
                    ' Text columns use ToString.Trim: DBNull becomes an empty string, and padding
                    ' is removed, so a fixed-width value "ABC   " is stored as "ABC".
                    .Code = Row.Item("Clave").ToString.Trim
                    .Description = Row.Item("DescripcionLarga").ToString.Trim
                    If Not IsDBNull(Row.Item("Impuesto")) Then
                        .Tax = CDec(Row.Item("Impuesto"))
                    End If
                    .Name = Row.Item("Descripcion").ToString.Trim
                    If Not IsDBNull(Row.Item("ValorUnitario")) Then
                        .Price = CDec(Row.Item("ValorUnitario"))
                    End If
                    If Not IsDBNull(Row.Item("IdMoneda")) Then
                        .CurrencyId = CInt(Row.Item("IdMoneda"))
                    End If
                    .BarCode = Row.Item("CodigoProducto").ToString.Trim
                    .MeasureUnit = Row.Item("Medida").ToString.Trim
                    .AccountNumber = Row.Item("CveCtaContable").ToString.Trim
                    .FactorConversion = Row.Item("factor_con").ToString.Trim
                    .ClaveIngrediente = Row.Item("Cve_Ingred").ToString.Trim
                    If Not IsDBNull(Row.Item("PrecioMinimo")) Then
                        ' PrecioMinimo, PrecioMaximo and IEPS are converted with CType to Double,
                        ' while Price and Tax above go through CDec.
                        .PrecioMinimo = CType(Row.Item("PrecioMinimo"), Double)
                    End If
                    If Not IsDBNull(Row.Item("PrecioMaximo")) Then
                        .PrecioMaximo = CType(Row.Item("PrecioMaximo"), Double)
                    End If
                    If Not IsDBNull(Row.Item("IEPS")) Then
                        .IEPS = CType(Row.Item("IEPS"), Double)
                    End If
                    If Not IsDBNull(Row.Item("AfectaExistencia")) Then
                        ' AfectaExistencia is skipped when DBNull and, unlike the other text
                        ' columns, is assigned without trimming.
                        .AfectaExistencia = CType(Row.Item("AfectaExistencia"), String)
                    End If
                    .ClaveProdServ = Row.Item("ClaveProdServ").ToString.Trim
                    .ClaveUnidad = Row.Item("ClaveUnidad").ToString.Trim

                End With
            Else
                Throw New Exception("No recibí un renglón para inicializar el objeto.")
            End If

            Return Record

        End Function

        ''' <summary>
        ''' Builds the column/value list for a new record and passes it to Functions.InsertinBook
        ''' for the eProduct book, returning that call's Integer result unchanged. Each
        ''' CLS_FieldValues pairs a column name and an entity value with a ModEnums.FieldType tag
        ''' (Texto, Numero, Clave or SiNo). NUM_DOC is not in this list, unlike in Update. Throws
        ''' when Product is Nothing, before any database work.
        ''' </summary>
        Public Overridable Function Insert(ByVal Product As CLS_ProductInfo) As Integer

            If Not Product Is Nothing Then
                Dim Fields As New List(Of CLS_FieldValues)
                With Product
                    Fields.Add(New CLS_FieldValues("Descripcion", .Name, ModEnums.FieldType.Texto))
                    ' Clave is the only column tagged FieldType.Clave, and Update tags it the same
                    ' way; the two field lists must stay in step when columns are added.
                    Fields.Add(New CLS_FieldValues("Clave", .Code, ModEnums.FieldType.Clave))
                    Fields.Add(New CLS_FieldValues("IdCategoria", .CategoryId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("DescripcionLarga", .Description, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ValorUnitario", .Price, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("Impuesto", .Tax, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("IdMoneda", .CurrencyId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("CveCtaContable", .AccountNumber, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("CodigoProducto", .BarCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Medida", .MeasureUnit, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("factor_con", .FactorConversion, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Cve_Ingred", .ClaveIngrediente, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("PrecioMinimo", .PrecioMinimo, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("PrecioMaximo", .PrecioMaximo, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("IEPS", .IEPS, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("AfectaExistencia", .AfectaExistencia, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ClaveProdServ", .ClaveProdServ, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ClaveUnidad", .ClaveUnidad, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Descuento", .Descuento, ModEnums.FieldType.Texto))
                    ' ValidaCtaContable is the only column tagged SiNo; Descuento is sent as
                    ' Texto.
                    Fields.Add(New CLS_FieldValues("ValidaCtaContable", .ValidaCtaContable, ModEnums.FieldType.SiNo))
                End With
                Return Functions.InsertinBook(BookName, Fields, Nothing, ConnectionString)
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If

        End Function

        ''' <summary>
        ''' Sends the same field list as Insert, with NUM_DOC first, to Functions.UpdateinBook,
        ''' passing Math.Abs(Product.Id) as the key argument; for example, an Id of -15 and an Id of
        ''' 15 both pass 15. Product is not checked for Nothing, so a Nothing argument fails at the
        ''' first member access inside the With block and is handled by the Catch below.
        ''' </summary>
        Public Overridable Function Update(ByVal Product As CLS_ProductInfo) As Integer

            Try
                Dim Fields As New List(Of CLS_FieldValues)
                With Product
                    ' The NUM_DOC field keeps the sign of Id as stored on the entity, while the
                    ' separate key argument further down is always non-negative.
                    Fields.Add(New CLS_FieldValues("NUM_DOC", .Id, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("Descripcion", .Name, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Clave", .Code, ModEnums.FieldType.Clave))
                    Fields.Add(New CLS_FieldValues("IdCategoria", .CategoryId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("DescripcionLarga", .Description, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ValorUnitario", .Price, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("Impuesto", .Tax, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("IdMoneda", .CurrencyId, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("CveCtaContable", .AccountNumber, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("CodigoProducto", .BarCode, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Medida", .MeasureUnit, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("factor_con", .FactorConversion, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Cve_Ingred", .ClaveIngrediente, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("PrecioMinimo", .PrecioMinimo, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("PrecioMaximo", .PrecioMaximo, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("IEPS", .IEPS, ModEnums.FieldType.Numero))
                    Fields.Add(New CLS_FieldValues("AfectaExistencia", .AfectaExistencia, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ClaveProdServ", .ClaveProdServ, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ClaveUnidad", .ClaveUnidad, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("Descuento", .Descuento, ModEnums.FieldType.Texto))
                    Fields.Add(New CLS_FieldValues("ValidaCtaContable", .ValidaCtaContable, ModEnums.FieldType.SiNo))
                End With

                Return Functions.UpdateinBook(BookName, Fields, Nothing, Math.Abs(Product.Id), ConnectionString)

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ProductDAO.Update: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

        End Function

        ''' <summary>
        ''' Query by example: each property of Product that differs from a freshly constructed
        ''' CLS_ProductInfo becomes an equality condition, and the conditions are joined with " and
        ''' ", so only the fields the caller changed filter the result. Rows are ordered by the
        ''' Description field constant. Returns Nothing, not an empty list, when Product is Nothing
        ''' or when nothing matches, and throws if the header table is not found. For example, a
        ''' probe whose only non-default values are CategoryId = 3 and Code = "A1" produces
        ''' "IdCategoria = 3 and &lt;Code&gt; = 'A1' and num_doc &gt; 0".
        ''' </summary>
        Public Function FindBy(ByVal Product As CLS_ProductInfo) As List(Of CLS_ProductInfo)

            Dim Lista As List(Of CLS_ProductInfo) = Nothing

            If Not Product Is Nothing Then
                Dim HeaderTableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' A property counts as unset only while it equals the constructor default, so
                    ' a caller cannot filter on the default value itself.
                    Dim DefaultValues As New CLS_ProductInfo
                    Dim sFilter As StringBuilder = New StringBuilder
                    With Product
                        If .Id <> DefaultValues.Id Then
                            ' The separator is added only once the builder already holds a
                            ' condition, so the first condition never starts with "and".
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("num_doc = {0}", .Id)
                        End If
                        If .CategoryId <> DefaultValues.CategoryId Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "IdCategoria", .CategoryId)
                        End If
                        ' Text properties are compared with ignoreCase True, so a value that
                        ' differs from the default only in letter case is not treated as a filter.
                        If String.Compare(.Code, DefaultValues.Code, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", ModConstants.FieldConstants.Code, PROCNASA.Funciones.sqlEscape(.Code))
                        End If
                        If .CurrencyId <> DefaultValues.CurrencyId Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "IdMoneda", .CurrencyId)
                        End If
                        If String.Compare(.Description, DefaultValues.Description, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "DescripcionLarga", PROCNASA.Funciones.sqlEscape(.Description))
                        End If
                        If String.Compare(.Name, DefaultValues.Name, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Descripcion", PROCNASA.Funciones.sqlEscape(.Name))
                        End If
                        If .Price <> DefaultValues.Price Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "ValorUnitario", .Price)
                        End If
                        If .Tax <> DefaultValues.Tax Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "Impuesto", .Tax)
                        End If
                        If String.Compare(.AccountNumber, DefaultValues.AccountNumber, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "CveCtaContable", PROCNASA.Funciones.sqlEscape(.AccountNumber))
                        End If
                        If String.Compare(.BarCode, DefaultValues.BarCode, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "CodigoProducto", PROCNASA.Funciones.sqlEscape(.BarCode))
                        End If
                        If String.Compare(.MeasureUnit, DefaultValues.MeasureUnit, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Medida", PROCNASA.Funciones.sqlEscape(.MeasureUnit))
                        End If
                        If String.Compare(.FactorConversion, DefaultValues.FactorConversion, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "factor_con", PROCNASA.Funciones.sqlEscape(.FactorConversion))
                        End If
                        If String.Compare(.ClaveIngrediente, DefaultValues.ClaveIngrediente, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Cve_Ingred", PROCNASA.Funciones.sqlEscape(.ClaveIngrediente))
                        End If
                        ' RFCProveedor and RazonSocialProveedor can narrow the search, but
                        ' GetEntityObject(DataRow) does not copy these two columns back into the
                        ' returned objects.
                        If String.Compare(.RFCProveedor, DefaultValues.RFCProveedor, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "RFCProveedor", PROCNASA.Funciones.sqlEscape(.RFCProveedor))
                        End If
                        If String.Compare(.RazonSocialProveedor, DefaultValues.RazonSocialProveedor, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "RazonSocialProveedor", PROCNASA.Funciones.sqlEscape(.RazonSocialProveedor))
                        End If
                        If .PrecioMinimo <> DefaultValues.PrecioMinimo Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "PrecioMinimo", .PrecioMinimo)
                        End If
                        If .PrecioMaximo <> DefaultValues.PrecioMaximo Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "PrecioMaximo", .PrecioMaximo)
                        End If
                        If .IEPS <> DefaultValues.IEPS Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "IEPS", .IEPS)
                        End If
                        ' AfectaExistencia is compared with the VB <> operator instead of the
                        ' case-insensitive String.Compare used for the other text properties.
                        If .AfectaExistencia <> DefaultValues.AfectaExistencia Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "AfectaExistencia", PROCNASA.Funciones.sqlEscape(.AfectaExistencia))
                        End If
                    End With
                    ' num_doc > 0 is always appended, so the WHERE clause is never empty; an
                    ' all-default probe returns every product with a positive key.
                    If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                    sFilter.Append("num_doc > 0")
                    ' sFilter is a StringBuilder; String.Format calls its ToString to insert the
                    ' accumulated conditions.
                    Dim sql As String = String.Format("select * from {0} where {1} ORDER BY {2}", HeaderTableName, sFilter, ModConstants.FieldConstants.Description)
                    Dim dtAll As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
                    If Not dtAll Is Nothing AndAlso dtAll.Rows.Count > 0 Then
                        Lista = New List(Of CLS_ProductInfo)
                        ' Rows are mapped one at a time through GetEntityObject(DataRow), and the
                        ' list keeps the order from the ORDER BY.
                        For Each row As DataRow In dtAll.Rows
                            Lista.Add(GetEntityObject(row))
                        Next
                    Else
                        'No encontré registros.
                    End If
                Else
                    Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
                End If
            Else
                'No recibí el renglón.
            End If

            Return Lista

        End Function

        ''' <summary>
        ''' Builds the same query-by-example filter as the overload above, but both the header-table
        ''' lookup and the SELECT run through the supplied CLS_SqlCommandWithTransaction instead of
        ''' the ConnectionString property. Transaction must not be Nothing. Any change to the filter
        ''' logic has to be repeated in both overloads, or they will return different rows for the
        ''' same probe. Returns Nothing when Product is Nothing or nothing matches.
        ''' </summary>
        Public Function FindBy(ByVal Product As CLS_ProductInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ProductInfo)

            Dim Lista As List(Of CLS_ProductInfo) = Nothing

            If Not Product Is Nothing Then
                ' This CLS_MAESTRA is created without a connection string; the lookup below takes
                ' its context from the Transaction argument instead.
                Dim con As New CLS_MAESTRA
                Dim HeaderTableName As String = con.GetHeaderTableName(BookName, Transaction)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim DefaultValues As New CLS_ProductInfo
                    Dim sFilter As StringBuilder = New StringBuilder
                    With Product
                        If .Id <> DefaultValues.Id Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("num_doc = {0}", .Id)
                        End If
                        If .CategoryId <> DefaultValues.CategoryId Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "IdCategoria", .CategoryId)
                        End If
                        If String.Compare(.Code, DefaultValues.Code, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", ModConstants.FieldConstants.Code, PROCNASA.Funciones.sqlEscape(.Code))
                        End If
                        If .CurrencyId <> DefaultValues.CurrencyId Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "IdMoneda", .CurrencyId)
                        End If
                        If String.Compare(.Description, DefaultValues.Description, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "DescripcionLarga", PROCNASA.Funciones.sqlEscape(.Description))
                        End If
                        If String.Compare(.Name, DefaultValues.Name, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Descripcion", PROCNASA.Funciones.sqlEscape(.Name))
                        End If
                        If .Price <> DefaultValues.Price Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "ValorUnitario", .Price)
                        End If
                        If .Tax <> DefaultValues.Tax Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "Impuesto", .Tax)
                        End If
                        If String.Compare(.AccountNumber, DefaultValues.AccountNumber, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "CveCtaContable", PROCNASA.Funciones.sqlEscape(.AccountNumber))
                        End If
                        If String.Compare(.BarCode, DefaultValues.BarCode, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "CodigoProducto", PROCNASA.Funciones.sqlEscape(.BarCode))
                        End If
                        If String.Compare(.MeasureUnit, DefaultValues.MeasureUnit, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Medida", PROCNASA.Funciones.sqlEscape(.MeasureUnit))
                        End If
                        If String.Compare(.FactorConversion, DefaultValues.FactorConversion, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "factor_con", PROCNASA.Funciones.sqlEscape(.FactorConversion))
                        End If
                        If String.Compare(.ClaveIngrediente, DefaultValues.ClaveIngrediente, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "Cve_Ingred", PROCNASA.Funciones.sqlEscape(.ClaveIngrediente))
                        End If
                        If String.Compare(.RFCProveedor, DefaultValues.RFCProveedor, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "RFCProveedor", PROCNASA.Funciones.sqlEscape(.RFCProveedor))
                        End If
                        If String.Compare(.RazonSocialProveedor, DefaultValues.RazonSocialProveedor, True) <> 0 Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "RazonSocialProveedor", PROCNASA.Funciones.sqlEscape(.RazonSocialProveedor))
                        End If
                        If .PrecioMinimo <> DefaultValues.PrecioMinimo Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "PrecioMinimo", .PrecioMinimo)
                        End If
                        If .PrecioMaximo <> DefaultValues.PrecioMaximo Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "PrecioMaximo", .PrecioMaximo)
                        End If
                        If .IEPS <> DefaultValues.IEPS Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = {1}", "IEPS", .IEPS)
                        End If
                        If .AfectaExistencia <> DefaultValues.AfectaExistencia Then
                            If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                            sFilter.AppendFormat("{0} = '{1}'", "AfectaExistencia", PROCNASA.Funciones.sqlEscape(.AfectaExistencia))
                        End If
                    End With
                    If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                    sFilter.Append("num_doc > 0")
                    Dim sql As String = String.Format("select * from {0} where {1} ORDER BY {2}", HeaderTableName, sFilter.ToString, ModConstants.FieldConstants.Description)
                    ' The query runs through the transaction object's ExecuteDatable method, not
                    ' through SqlHelper.
                    Dim dtAll As DataTable = Transaction.ExecuteDatable(sql)
                    If Not dtAll Is Nothing AndAlso dtAll.Rows.Count > 0 Then
                        Lista = New List(Of CLS_ProductInfo)
                        For Each row As DataRow In dtAll.Rows
                            Lista.Add(GetEntityObject(row))
                        Next
                    Else
                        'No encontré registros.
                    End If
                Else
                    Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
                End If
            Else
                'No recibí el renglón.
            End If

            Return Lista

        End Function
        ''' <summary>
        ''' Returns a flat product report with the columns Id, Name, Code, Category, Price, Tax,
        ''' Currency and Description. Product rows are joined to the eCurrency and eProductCategory
        ''' header tables. Because the joins are inner joins, a product whose IdMoneda or
        ''' IdCategoria has no matching row is left out. Returns Nothing when there are no rows. It
        ''' throws only when the product table name is empty; the currency and category table names
        ''' are not checked. The three table lookups pass no connection string, unlike the FindBy
        ''' lookups.
        ''' </summary>
        Public Function GetReport() As DataTable
            Dim dt As DataTable = Nothing
            Dim HeaderTableName As String = Functions.GetHeaderTableName(BookName)
            Dim HeaderTableNameCurrency As String = Functions.GetHeaderTableName("eCurrency")
            Dim HeaderTableNameCategory As String = Functions.GetHeaderTableName("eProductCategory")
            If Not String.IsNullOrEmpty(HeaderTableName) Then
                ' In this first part, {0} is the category name column read from C, {1} is the
                ' Description field constant aliased Name, and {2} is the Code field constant;
                ' DescripcionLarga is aliased Description, and the currency text comes from
                ' B.Currency05.
                Dim sql As String = String.Format("select A.num_doc as Id, A.{1} as Name, A.{2} as Code, C.{0} as Category, A.ValorUnitario as Price, A.Impuesto as Tax, B.Currency05 as Currency, A.DescripcionLarga as Description ",
                                       ModConstants.FieldConstants.DefaultBooks.HeaderNames.Name01, ModConstants.FieldConstants.Description, ModConstants.FieldConstants.Code)
                ' The currency and category table names are concatenated into the format string,
                ' while the product table comes in as {0}; the rows are ordered by A's
                ' Description-constant column.
                sql += String.Format("From {0} as A Inner Join " & HeaderTableNameCurrency & " as B on B.num_doc = A.IdMoneda INNER JOIN " & HeaderTableNameCategory & " as C on  C.Num_doc = A.IdCategoria where A.num_doc > 0 ORDER BY A.{1}",
                    HeaderTableName, ModConstants.FieldConstants.Description, ModConstants.FieldConstants.Code)

                Dim Data As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
                If Not Data Is Nothing AndAlso Data.Rows.Count > 0 Then
                    dt = Data
                Else
                    'No encontré registros.
                End If
            Else
                Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
            End If
            Return dt
        End Function

        ''' <summary>
        ''' Returns a light lookup table with Id, Code, Name (taken from Descripcion) and CategoryId
        ''' for every product with a positive key, in no particular order. Unlike GetReport, it
        ''' returns whatever ExecuteDatatable gives back, including an empty table, without turning
        ''' it into Nothing. Throws when the header table name is empty.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing
            Dim HeaderTableName As String = Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTableName) Then
                Dim sql As String = String.Format("select num_doc as Id, {0} as Code, {1} as Name, {2} as CategoryId from {3} where num_doc > 0;",
                                               ModConstants.FieldConstants.Code, "Descripcion", ModConstants.FieldConstants.CategoryId, HeaderTableName)
                dt = SqlHelper.ExecuteDatatable(sql, ConnectionString)

            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
            Return dt
        End Function

        ''' <summary>
        ''' Checks which of the given codes exist by querying only the Code column with an IN list.
        ''' It returns one CLS_ProductInfo per matching row, with only Code filled in. The result is
        ''' always a list and never Nothing; it is empty when CodeList is Nothing or nothing
        ''' matches. For example, {"A","B"} yields "&lt;Code&gt; in ('A','B') and num_doc &gt; 0".
        ''' An empty CodeList adds no IN condition, so the filter is just num_doc &gt; 0 and every
        ''' product code comes back. Duplicate codes only repeat inside the IN list and do not
        ''' duplicate result rows.
        ''' </summary>
        Public Function FindByCodes(ByVal CodeList As List(Of String)) As List(Of CLS_ProductInfo)
            Dim colInfo As List(Of CLS_ProductInfo) = Nothing

            Dim Lista As New List(Of CLS_ProductInfo)

            If Not CodeList Is Nothing Then
                Dim HeaderTableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim DefaultValues As New CLS_ProductInfo
                    Dim sFilter As New StringBuilder
                    Dim sFilterIN As String = String.Empty
                    For Each item As String In CodeList
                        ' Each code is escaped and quoted separately; the first item is added
                        ' without a leading comma and later ones with one.
                        item = String.Format("'{0}'", PROCNASA.Funciones.sqlEscape(item))
                        sFilterIN += If(String.IsNullOrEmpty(sFilterIN), item, "," & item)
                    Next
                    If Not String.IsNullOrEmpty(sFilterIN) Then sFilter.AppendFormat("{0} in ({1})", ModConstants.FieldConstants.Code, sFilterIN)
                    If sFilter.ToString.Trim <> "" Then sFilter.Append(" and ")
                    sFilter.Append("num_doc > 0")
                    Dim sql As String = String.Format("select {2} from {0} where {1} ", HeaderTableName, sFilter, ModConstants.FieldConstants.Code)
                    Dim dtAll As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
                    If Not dtAll Is Nothing AndAlso dtAll.Rows.Count > 0 Then
                        For Each row As DataRow In dtAll.Rows
                            Lista.Add(New CLS_ProductInfo() With {.Code = CStr(row.Item(ModConstants.FieldConstants.Code))})
                        Next
                    Else
                        'No encontré registros.
                    End If
                Else
                    Throw New Exception("Product.FindByCodes: No encontré la tabla de encabezado")
                End If
            Else
                'No recibí el renglón.
            End If
            ' colInfo only receives the list built above, so callers get Lista itself.
            colInfo = Lista
            Return colInfo

        End Function

        ''' <summary>
        ''' Creates an index on NUM_DOC and the Code column of the product header table, named
        ''' idx_&lt;table&gt;_NUM_DOCAndClave, unless sysindexes already holds an index with that
        ''' name; a second call therefore does nothing. The query runs on the ConnectionString
        ''' parameter, with 900 passed to ExecuteNonQuery as the timeout argument. If the table name
        ''' is empty, no Return runs and the function yields the Boolean default, False.
        ''' </summary>
        Public Function CreateIndexProductosNUM_DOCAndClave(ByVal ConnectionString As String) As Boolean
            Try
                Dim book As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                ' This lookup passes no connection string, so the table name is resolved
                ' independently of the ConnectionString parameter used for the index command.
                Dim HeaderTableName = Functions.GetHeaderTableName(BookName)
                Dim Product As New CLS_ProductInfo
                If Not String.IsNullOrEmpty(HeaderTableName) Then

                    Dim sql As New System.Text.StringBuilder
                    ' The existence check matches on the index name only; because that name embeds
                    ' the table name, each header table gets its own check.
                    sql.AppendLine(String.Format("IF NOT EXISTS (SELECT name FROM sysindexes WHERE name = 'idx_{0}_NUM_DOCAndClave')", HeaderTableName))
                    sql.AppendLine(String.Format("create index [idx_{0}_NUM_DOCAndClave] ON [dbo].[{0}] ([{1}] ASC,[{2}] ASC)", HeaderTableName, "NUM_DOC".ToString, ModConstants.FieldConstants.Code.ToString))

                    SqlHelper.ExecuteNonQuery(sql.ToString, ConnectionString, 900)
                    Return True
                End If
            Catch ex As Exception
                ' Any failure, whether in the lookup or in the CREATE INDEX itself, is replaced by
                ' one message saying the book's table could not be found, and the original
                ' exception is discarded.
                Throw New Exception(String.Format("No fue posible encontrar la tabla del book [{0}].", BookName))
            End Try
        End Function

    End Class
End Namespace
