' Reads and writes product records in the "eProductSupplier" book, a logical table whose physical
' header table name is looked up at run time through CLS_MAESTRA or Functions.GetHeaderTableName.
' Lookups and searches build SQL text over that table, run it through SqlHelper or a caller's
' transaction, and turn each row into a CLS_ProductInfo with the protected row mapper. Insert and
' Update write no SQL; they pass column, value and type lists to Functions.InsertinBook and
' Functions.UpdateinBook. The instance state is ConnectionString, which is filled from global
' configuration at construction and must hold a usable value before any method without a
' transaction argument runs.
Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks

Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_ProductSupplierDAO

    'Constantes
    Public Const BookName As String = "eProductSupplier"

    'Propiedades
    Public Property ConnectionString As String

#Region "Constructor"
    ''' <summary>
    ''' Copies the system connection string only when global config exists and the string is
    ''' non-empty; otherwise ConnectionString stays Nothing and the caller has to assign it.
    ''' </summary>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
    End Sub
#End Region

#Region "Select"

    ''' <summary>
    ''' Returns Nothing, not an exception, both when the book has no header table and when no row
    ''' matches; for Id = 42 the query is "select * from &lt;table&gt; where num_doc = 42;".
    ''' </summary>
    Public Overridable Function GetEntityObject(ByVal Id As Long) As CLS_ProductInfo
        Dim Result As CLS_ProductInfo = Nothing
        Dim CurBooks As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
        Dim HeaderTableName As String = CurBooks.GetHeaderTableName(Me.BookName)

        If Not String.IsNullOrEmpty(HeaderTableName) Then
            Dim SQL As String = _
                    String.Format("select * from {0} where num_doc = {1};", HeaderTableName, Id)
            Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                ' Only the first row is mapped; num_doc is expected to identify one record.
                Result = Me.GetEntityObject(DT.Rows(0))
            Else
                'No content yet
            End If
        Else
            'eBook not found
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Numeric columns are copied only when not DBNull, so a null leaves the default of a new
    ''' CLS_ProductInfo, while text columns go through ToString.Trim, which turns DBNull into an
    ''' empty string. A Nothing row throws, and a missing column throws from the DataRow indexer.
    ''' RFCProveedor and RazonSocialProveedor are not read here, although FindBy filters on them.
    ''' </summary>
    Protected Overridable Function GetEntityObject(ByVal Row As DataRow) As CLS_ProductInfo
        Dim Result As CLS_ProductInfo = Nothing

        If Row IsNot Nothing Then
            Dim NewObject As New CLS_ProductInfo
            With NewObject
                ' CLng and CInt throw if the stored value cannot be converted to the target
                ' numeric type.
                If Not IsDBNull(Row("NUM_DOC")) Then .Id = CLng(Row("NUM_DOC"))
                If Not IsDBNull(Row("IdCategoria")) Then .CategoryId = CInt(Row("IdCategoria"))
                .Code = Row.Item("Clave").ToString.Trim
                .Description = Row.Item("DescripcionLarga").ToString.Trim
                If Not IsDBNull(Row("Impuesto")) Then .Tax = CDec(Row("Impuesto"))
                .Name = Row.Item("Descripcion").ToString.Trim
                If Not IsDBNull(Row("ValorUnitario")) Then .Price = CDec(Row("ValorUnitario"))
                If Not IsDBNull(Row("IdMoneda")) Then .CurrencyId = CInt(Row("IdMoneda"))
                .BarCode = Row.Item("CodigoProducto").ToString.Trim
                .MeasureUnit = Row.Item("Medida").ToString.Trim
                .AccountNumber = Row.Item("CveCtaContable").ToString.Trim
                ' The conversion factor is kept as trimmed text, matching the FieldType.Texto used
                ' when it is written.
                .FactorConversion = Row.Item("factor_con").ToString.Trim
                .ClaveIngrediente = Row.Item("Cve_Ingred").ToString.Trim
            End With
            Result = NewObject
        Else
            Throw New Exception("No recibí un renglón para inicializar el objeto.")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Builds the column list without NUM_DOC, so the record number comes from InsertinBook, and
    ''' returns whatever integer that helper returns. Clave is sent as FieldType.Clave and the other
    ''' text columns as FieldType.Texto. The supplier fields are not written. A Nothing product
    ''' throws before anything reaches the database.
    ''' </summary>
    Public Overridable Function Insert(ByVal Product As CLS_ProductInfo) As Integer
        If Product IsNot Nothing Then
            Dim FieldValuesList As List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues) = New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            With Product
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Name, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Clave", .Code, FieldType.Clave))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("IdCategoria", .CategoryId, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("DescripcionLarga", .Description, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("ValorUnitario", .Price, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Impuesto", .Tax, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("IdMoneda", .CurrencyId, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CveCtaContable", .AccountNumber, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CodigoProducto", .BarCode, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Medida", .MeasureUnit, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("factor_con", .FactorConversion, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Cve_Ingred", .ClaveIngrediente, FieldType.Texto))
            End With


            ' The skipped optional argument of InsertinBook is left at its default; the connection
            ' string is passed explicitly.
            Return Functions.InsertinBook(BookName, FieldValuesList, , ConnectionString)
        Else
            Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
        End If
    End Function

    ''' <summary>
    ''' Sends the same columns as Insert plus NUM_DOC first. The target record is
    ''' Math.Abs(Product.Id), so Id = -3 updates record 3 while the NUM_DOC value in the list is -3.
    ''' A Nothing product fails inside the Try and is rethrown like any other error.
    ''' </summary>
    Public Overridable Function Update(ByVal Product As CLS_ProductInfo) As Integer
        Try

            Dim FieldValuesList As List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues) = New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            With Product
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("NUM_DOC", .Id, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Descripcion", .Name, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Clave", .Code, FieldType.Clave))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("IdCategoria", .CategoryId, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("DescripcionLarga", .Description, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("ValorUnitario", .Price, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Impuesto", .Tax, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("IdMoneda", .CurrencyId, FieldType.Numero))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CveCtaContable", .AccountNumber, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("CodigoProducto", .BarCode, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Medida", .MeasureUnit, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("factor_con", .FactorConversion, FieldType.Texto))
                FieldValuesList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Cve_Ingred", .ClaveIngrediente, FieldType.Texto))

            End With


            ' The return value is the integer from UpdateinBook, passed through unchanged.
            Return Functions.UpdateinBook(BookName, FieldValuesList, , Math.Abs(Product.Id), ConnectionString)

        Catch ex As Exception
            ' Every failure is written to the console and rethrown as a plain Exception carrying
            ' only the prefixed message, so callers cannot catch the original exception type here.
            Dim Msg As String = String.Format("CLS_ProductDAO.Update: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Search by example. Each property of Product that differs from the same property on a fresh
    ''' CLS_ProductInfo becomes an equality condition, and all of them are joined with " and ". A
    ''' property left at its default is ignored, so this cannot search for a default value. It
    ''' returns Nothing when Product is Nothing or nothing matches, not an empty list, and it throws
    ''' when the header table cannot be found.
    ''' </summary>
    Public Function FindBy(ByVal Product As CLS_ProductInfo) As List(Of CLS_ProductInfo)
        Dim Result As List(Of CLS_ProductInfo) = Nothing
        If Product IsNot Nothing Then
            'Llamaremos al libro.
            Dim BookHeaderTable As String = Functions.GetHeaderTableName(Me.BookName, Me.ConnectionString)
            If Not String.IsNullOrEmpty(BookHeaderTable) Then
                'Crearemos el objeto dumy.
                Dim DummyObject As New CLS_ProductInfo
                'Construiremos el WHERE
                Dim StrWhere As StringBuilder = New StringBuilder
                With Product
                    If Not .Id = DummyObject.Id Then
                        ' The separator is added only after an earlier condition, so the first
                        ' condition has no leading " and ".
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("num_doc = {0}", .Id)
                    End If
                    ' Both sides are converted with CInt, so the category is compared as an
                    ' Integer.
                    If Not CInt(.CategoryId) = CInt(DummyObject.CategoryId) Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "IdCategoria", .CategoryId)
                    End If

                    ' String.Compare with ignoreCase True means a value differing from the default
                    ' only by letter case adds no condition.
                    If Not String.Compare(.Code, DummyObject.Code, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Clave", Funciones.sqlEscape(.Code))
                    End If

                    If Not .CurrencyId = DummyObject.CurrencyId Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "IdMoneda", .CurrencyId)
                    End If


                    If Not String.Compare(.Description, DummyObject.Description, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "DescripcionLarga", Funciones.sqlEscape(.Description))
                    End If

                    If Not String.Compare(.Name, DummyObject.Name, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Descripcion", Funciones.sqlEscape(.Name))
                    End If

                    If Not .Price = DummyObject.Price Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "ValorUnitario", .Price)
                    End If

                    If Not .Tax = DummyObject.Tax Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "Impuesto", .Tax)
                    End If

                    If Not String.Compare(.AccountNumber, DummyObject.AccountNumber, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "CveCtaContable", Funciones.sqlEscape(.AccountNumber))
                    End If

                    If Not String.Compare(.BarCode, DummyObject.BarCode, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "CodigoProducto", Funciones.sqlEscape(.BarCode))
                    End If

                    If Not String.Compare(.MeasureUnit, DummyObject.MeasureUnit, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Medida", Funciones.sqlEscape(.MeasureUnit))
                    End If

                    If Not String.Compare(.FactorConversion, DummyObject.FactorConversion, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "factor_con", Funciones.sqlEscape(.FactorConversion))
                    End If

                    If Not String.Compare(.ClaveIngrediente, DummyObject.ClaveIngrediente, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Cve_Ingred", Funciones.sqlEscape(.ClaveIngrediente))
                    End If

                    ' The supplier fields can narrow the search even though the row mapper never
                    ' fills them on the returned objects.
                    If Not String.Compare(.RFCProveedor, DummyObject.RFCProveedor, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "RFCProveedor", Funciones.sqlEscape(.RFCProveedor))
                    End If

                    If Not String.Compare(.RazonSocialProveedor, DummyObject.RazonSocialProveedor, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "RazonSocialProveedor", Funciones.sqlEscape(.RazonSocialProveedor))
                    End If

                End With

                ' The num_doc > 0 condition is always added, so the WHERE clause is never empty
                ' and rows with num_doc of zero or less never match. For example, CategoryId 5 and
                ' Code "A1" give "IdCategoria = 5 and Clave = 'A1' and num_doc > 0".
                If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                StrWhere.Append("num_doc > 0")

                Dim SQL As String
                ' Results are ordered by Descripcion, the column that holds Name.
                SQL = String.Format("select * from {0} where {1} ORDER BY {2}", BookHeaderTable, StrWhere, "Descripcion")

                'Ejecutaremos.
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Result = New List(Of CLS_ProductInfo)
                    For Each DR As DataRow In DT.Rows
                        ' Each row goes through the overridable mapper, so a subclass that
                        ' overrides it changes what both FindBy overloads return.
                        Result.Add(Me.GetEntityObject(DR))
                    Next
                Else
                    'No encontré nada
                End If
            Else
                'No encontré la tabla de encabezado. 
                Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Builds the same WHERE clause as the overload above, but the table lookup and the query both
    ''' run through Transaction, so they see the caller's uncommitted work. Transaction must not be
    ''' Nothing when Product is set. A change to one overload's filter rules needs the same change
    ''' in the other.
    ''' </summary>
    Public Function FindBy(ByVal Product As CLS_ProductInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ProductInfo)
        Dim Result As List(Of CLS_ProductInfo) = Nothing
        If Product IsNot Nothing Then
            'Llamaremos al libro.
            Dim CurBook As New CLS_MAESTRA
            ' CLS_MAESTRA is created without a connection string because the lookup takes the
            ' transaction instead.
            Dim BookHeaderTable As String = CurBook.GetHeaderTableName(Me.BookName, Transaction)
            If Not String.IsNullOrEmpty(BookHeaderTable) Then
                'Crearemos el objeto dumy.
                Dim DummyObject As New CLS_ProductInfo
                'Construiremos el WHERE
                Dim StrWhere As StringBuilder = New StringBuilder
                With Product
                    If Not .Id = DummyObject.Id Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("num_doc = {0}", .Id)
                    End If
                    If Not CInt(.CategoryId) = CInt(DummyObject.CategoryId) Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "IdCategoria", .CategoryId)
                    End If

                    If Not String.Compare(.Code, DummyObject.Code, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Clave", Funciones.sqlEscape(.Code))
                    End If

                    If Not .CurrencyId = DummyObject.CurrencyId Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "IdMoneda", .CurrencyId)
                    End If


                    If Not String.Compare(.Description, DummyObject.Description, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "DescripcionLarga", Funciones.sqlEscape(.Description))
                    End If

                    If Not String.Compare(.Name, DummyObject.Name, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Descripcion", Funciones.sqlEscape(.Name))
                    End If

                    If Not .Price = DummyObject.Price Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "ValorUnitario", .Price)
                    End If

                    If Not .Tax = DummyObject.Tax Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = {1}", "Impuesto", .Tax)
                    End If

                    If Not String.Compare(.AccountNumber, DummyObject.AccountNumber, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "CveCtaContable", Funciones.sqlEscape(.AccountNumber))
                    End If

                    If Not String.Compare(.BarCode, DummyObject.BarCode, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "CodigoProducto", Funciones.sqlEscape(.BarCode))
                    End If

                    If Not String.Compare(.MeasureUnit, DummyObject.MeasureUnit, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Medida", Funciones.sqlEscape(.MeasureUnit))
                    End If

                    If Not String.Compare(.FactorConversion, DummyObject.FactorConversion, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "factor_con", Funciones.sqlEscape(.FactorConversion))
                    End If

                    If Not String.Compare(.ClaveIngrediente, DummyObject.ClaveIngrediente, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "Cve_Ingred", Funciones.sqlEscape(.ClaveIngrediente))
                    End If

                    If Not String.Compare(.RFCProveedor, DummyObject.RFCProveedor, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "RFCProveedor", Funciones.sqlEscape(.RFCProveedor))
                    End If

                    If Not String.Compare(.RazonSocialProveedor, DummyObject.RazonSocialProveedor, True) = 0 Then
                        If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                        StrWhere.AppendFormat("{0} = '{1}'", "RazonSocialProveedor", Funciones.sqlEscape(.RazonSocialProveedor))
                    End If
                End With

                If StrWhere.ToString.Trim <> "" Then StrWhere.Append(" and ")
                StrWhere.Append("num_doc > 0")

                Dim SQL As String
                SQL = String.Format("select * from {0} where {1} ORDER BY {2}", BookHeaderTable, StrWhere, "Descripcion")

                'Ejecutaremos.
                Dim DT As DataTable = Transaction.ExecuteDatable(SQL)
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Result = New List(Of CLS_ProductInfo)
                    For Each DR As DataRow In DT.Rows
                        Result.Add(Me.GetEntityObject(DR))
                    Next
                Else
                    'No encontré nada
                End If
            Else
                'No encontré la tabla de encabezado. 
                Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Produces a flat report of every product with num_doc &gt; 0, with its category and currency
    ''' resolved through their own books. The inner joins drop products whose IdMoneda or
    ''' IdCategoria has no match. It returns Nothing when no rows come back. Only the product table
    ''' name is checked; the currency and category table names are used as returned.
    ''' </summary>
    Public Function GetReport() As DataTable
        Dim Result As DataTable = Nothing

        Dim BookHeaderTable As String = Functions.GetHeaderTableName(Me.BookName)
        Dim CurrencyeBook As String = Functions.GetHeaderTableName("eCurrency")
        Dim CategoryeBook As String = Functions.GetHeaderTableName("eProductCategory")


        'Construiremos el SQL
        If Not String.IsNullOrEmpty(BookHeaderTable) Then
            ' The format gives "select A.num_doc as Id, A.Descripcion as Name, A.Clave as Code,
            ' C.Name01 as Category, ..."; the currency text comes from column Currency05 of the
            ' currency book.
            Dim SQL As String = String.Format("select A.num_doc as Id, A.{1} as Name, A.{2} as Code, C.{0} as Category, A.ValorUnitario as Price, A.Impuesto as Tax, B.Currency05 as Currency, A.DescripcionLarga as Description ", "Name01", "Descripcion", "Clave")

            ' The currency and category table names are concatenated into the format string, while
            ' {0} takes the product table and {1} takes Descripcion, so rows are ordered by
            ' product name.
            SQL += String.Format("From {0} as A Inner Join " & CurrencyeBook & " as B on B.num_doc = A.IdMoneda INNER JOIN " & CategoryeBook & " as C on  C.Num_doc = A.IdCategoria where A.num_doc > 0 ORDER BY A.{1}", BookHeaderTable, "Descripcion", "Clave")

            'Ejecutaremos
            Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQL, Me.ConnectionString)
            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                Result = DT
            Else
                'No founded
            End If
        Else
            Throw New Exception("Product.FindBy: No encontré la tabla de encabezado")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Changes the Clave column of the header table to a nullable nvarchar(100). It does nothing
    ''' when the book has no header table. Existing values longer than 100 characters make the ALTER
    ''' fail, and the error is rethrown to the caller.
    ''' </summary>
    Public Overridable Sub AltergProductSupplier()
        Try
            Dim CurBooks As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim HeaderTableName As String = CurBooks.GetHeaderTableName(Me.BookName)

            If Not String.IsNullOrEmpty(HeaderTableName) Then
                Dim altertable As String = String.Format("ALTER TABLE {0} ALTER COLUMN [{1}] Nvarchar(100) null;", HeaderTableName, "Clave")

                DataAccess.SqlHelper.ExecuteNonQuery(altertable, ConnectionString)
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns Id, Code, Name and CategoryId for every row with num_doc &gt; 0, in no fixed order,
    ''' for simple pick lists. Unlike GetReport, it returns the DataTable from SqlHelper even when
    ''' that table has no rows, and it throws when the header table name cannot be found.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Dim Result As DataTable = Nothing
        Dim HeaderTableName As String = Functions.GetHeaderTableName(Me.BookName)
        If Not String.IsNullOrEmpty(HeaderTableName) Then
            ' Produces "select num_doc as Id, Clave as Code, Descripcion as Name, IdCategoria as
            ' CategoryId from <table> where num_doc > 0;".
            Dim sql = String.Format("select num_doc as Id, {0} as Code, {1} as Name, {2} as CategoryId from {3} where num_doc > 0;", "Clave", "Descripcion", "IdCategoria", HeaderTableName)
            Result = DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
        Else
            Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", Me.BookName))
        End If
        Return Result
    End Function

End Class
End Namespace
