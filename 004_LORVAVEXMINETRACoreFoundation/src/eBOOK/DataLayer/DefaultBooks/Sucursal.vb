' Maps one branch record of the "eSucurOrders" book to a Sucursal object and back. Shared
' field-name strings tie each property to a column of the book's header table, whose name
' Functions.GetHeaderTableName looks up at run time. The Id and DataRow constructors reset every
' string property to "" and CP to 0, then hand off to GetData: the Id overload queries by num_doc
' and passes the first row to the DataRow overload, which copies the columns into the properties.
' Insert and Update pack the properties into CLS_FieldValues lists for Functions.InsertinBook and
' Functions.UpdateinBook. FindBy builds a query-by-example from whichever properties differ from a
' freshly constructed instance. GetData, Insert, Update and FindBy each log a failure to the
' console and rethrow it with a prefixed message.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer.DefaultBooks

#Region "Sucursal"

''' <summary>
''' Catálogo de Sucursal.
'''   00 Clase que se crea en automático. No tocar.
'''   01 Modificar las propiedades autoimplementadas para que establecer el campo a leer.
'''   02 Modificar los valores Defaults de las propiedades para que se populen al crear un objeto nuevo.
'''   03 Modificar las condiciones del FindBy para determinar el criterio de búsqueda.
'''   04 Crear los métodos necesarios.
''' </summary>
''' <remarks></remarks>
Public Class Sucursal

#Region "Book Fields"
    '-- Nombre del Book de la Tabla.
    Public Const BookName As String = "eSucurOrders"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared StreetField As String = "Calle"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared DistrictField As String = "Colonia"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared PostalCodeField As String = "CodigoPostal"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared EmailField As String = "Email"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared FaxField As String = "Fax"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared LocalityField As String = "Localidad"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared CityField As String = "Municipio"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared OutsideNumField As String = "NoExterior"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared InsideNumField As String = "NoInterior"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared NameField As String = "Nombre"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared StateIdField As String = "IdEstado"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared Phone1Field As String = "Telefono"

    ''' <summary></summary>
    ''' <remarks></remarks>
    Public Shared Phone2Field As String = "Telefono2"


#End Region
#Region "Propiedades Autoimplementada"

    ''' <summary>
    ''' Holds the num_doc key. The constructors never reset it, so it stays 0 unless GetData finds a
    ''' non-null num_doc, and FindBy treats 0 as "no filter on the key".
    ''' </summary>
    Public Property Id As Integer
    Public Property RFC As String
    Public Property Nombre As String
    Public Property Calle As String
    ''' <summary>
    ''' Integer, so GetData parses the postal code column with CInt. For example "06600" becomes
    ''' 6600 and its leading zero is lost, and an empty or non-numeric column makes GetData throw.
    ''' </summary>
    Public Property CP As Integer
    Public Property NoExterior As String
    Public Property NoInterior As String
    Public Property Referencia As String
    Public Property Colonia As String
    Public Property Localidad As String
    Public Property Municipio As String
    ''' <summary>
    ''' Filled only when the IdEstado column is not null; otherwise it keeps 0, which FindBy reads
    ''' as "not set".
    ''' </summary>
    Public Property IdEstado As Integer
    Public Property Estado As String
    Public Property Pais As String
    Public Property Telefono As String
    Public Property Telefono2 As String
    Public Property Fax As String
    Public Property Email As String

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Valores default.
    ''' </summary>
    ''' <remarks>Colocar los valores por omisión actuales al construir.</remarks>
    Public Sub New()
        ' These values are the baseline that FindBy compares against: any property left at "" or 0
        ' adds no condition to the search.
        RFC = ""
        Nombre = ""
        Calle = ""
        CP = 0
        NoExterior = ""
        NoInterior = ""
        Referencia = ""
        Colonia = ""
        Localidad = ""
        Municipio = ""
        Estado = ""
        Pais = ""
        Telefono = ""
        Telefono2 = ""
        Fax = ""
        Email = ""
    End Sub

    ''' <summary>
    ''' Resets the defaults, then loads by key. GetData throws when the header table is unknown or
    ''' no row has that num_doc, so construction fails instead of yielding an empty object.
    ''' </summary>
    Public Sub New(Id As Integer)
        ''' <summary>
        ''' Obtenemos la información a partir del ID de la tabla. (llave)
        ''' </summary>
        ''' <remarks> se deben popular valores, leyéndolos de Base de datos</remarks>
        '   <param name="Id">Valor Numérico Indicando el Id. de la Tabla en Cuestión</param>
        RFC = ""
        Nombre = ""
        Calle = ""
        CP = 0
        NoExterior = ""
        NoInterior = ""
        Referencia = ""
        Colonia = ""
        Localidad = ""
        Municipio = ""
        Estado = ""
        Pais = ""
        Telefono = ""
        Telefono2 = ""
        Fax = ""
        Email = ""
        ' GetData is Overridable, so a subclass override runs here, before the subclass's own
        ' constructor body.
        GetData(Id)
    End Sub

    ''' <summary>
    ''' Builds from a row that has already been fetched, as FindBy does for each result row; no
    ''' query is run.
    ''' </summary>
    Public Sub New(Row As DataRow)
        ''' <summary>
        ''' Iniciar Objeto a partir de un DataRow obtenido de una consulta previa.
        ''' </summary>
        ''' <param name="Row">Fila que será utilizada para obtener la información.</param>
        ''' <remarks></remarks>
        RFC = ""
        Nombre = ""
        Calle = ""
        CP = 0
        NoExterior = ""
        NoInterior = ""
        Referencia = ""
        Colonia = ""
        Localidad = ""
        Municipio = ""
        Estado = ""
        Pais = ""
        Telefono = ""
        Telefono2 = ""
        Fax = ""
        Email = ""
        GetData(Row)
    End Sub
    ''' <summary>
    ''' Resolves the header table, selects the row by num_doc and passes the first row to
    ''' GetData(Row).
    ''' </summary>
    Protected Overridable Sub GetData(Id As Integer)

        ''' <summary>
        ''' Leyendo Datos desde la tabla utilizando el ID.
        ''' </summary>
        ''' <remarks>Se debe de leer la tabla y executar el procedimiento 
        ''' GetData(Dr As DataRow) con la información obtenida.</remarks>
        ''' <param name="Id">Valor Numérico que indica el Id de la tabla.</param>
        Try

            ' A Nothing or empty result means the book has no header table configured, which the
            ' Else branch turns into an exception.
            Dim Header As String = Functions.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(Header) Then
                ' Id is an Integer formatted directly into the SQL without quotes; for Id 15 the
                ' query is "select * from <header> where num_doc = 15".
                Dim qry As String = String.Format("select * from {0} where num_doc = {1}", Header, Id)
                Dim Tbl As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                If Tbl IsNot Nothing AndAlso Tbl.Rows.Count > 0 Then
                    ' Only the first row is used; any further rows with the same num_doc are
                    ' ignored.
                    GetData(Tbl.Rows(0))
                Else
                    ' This exception and the one in the Else branch are caught below and rethrown
                    ' with a "Sucursal.GetData: " prefix, so callers see a plain Exception
                    ' carrying the prefixed message.
                    Throw New Exception("No encontré la configuración solicitada.")
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim msg As String = "Sucursal.GetData: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the columns into the properties. Each mapped column must exist in the row, because
    ''' Row.Item with an unknown column name throws.
    ''' </summary>
    Protected Overridable Sub GetData(Row As DataRow)
        ''' <summary>
        ''' Colocando valores a partir de un datarow en las propiedades del objeto/clase.
        ''' </summary>
        ''' <remarks></remarks>
        ''' <param name="Row">DataRow utilizado para la obtención de la información.</param>
        Try
            If Row IsNot Nothing Then

                ' ToString turns a DBNull into "" and Trim strips surrounding spaces, so text
                ' properties never end up Nothing.
                Me.Calle = Row.Item(StreetField).ToString.Trim
                Me.Colonia = Row.Item(DistrictField).ToString.Trim
                ' Unlike num_doc and IdEstado, this column is parsed without a DBNull check; a
                ' null becomes "", and CInt("") throws.
                Me.CP = CInt(Row.Item(PostalCodeField).ToString.Trim)
                Me.Email = Row.Item(EmailField).ToString.Trim
                Me.Fax = Row.Item(FaxField).ToString.Trim
                ' num_doc is read only when it is not null; otherwise Id keeps its current value.
                If Not IsDBNull(Row.Item("num_doc")) Then
                    Me.Id = CInt(Row.Item("num_doc"))
                End If
                If Not IsDBNull(Row.Item(PostalCodeField)) Then
                    Me.Estado = CStr(Row.Item(PostalCodeField))
                End If
                If Not IsDBNull(Row.Item(StateIdField)) Then
                    Me.IdEstado = CInt(Row.Item(StateIdField))
                End If
                Me.Localidad = Row.Item(LocalityField).ToString.Trim
                Me.Municipio = Row.Item(CityField).ToString.Trim
                Me.NoExterior = Row.Item(OutsideNumField).ToString.Trim
                Me.NoInterior = Row.Item(InsideNumField).ToString.Trim
                Me.Nombre = Row.Item(NameField).ToString.Trim
                Me.Telefono = Row.Item(Phone1Field).ToString.Trim
                Me.Telefono2 = Row.Item(Phone2Field).ToString.Trim

            Else
                ' A Nothing row is an error here; the Catch below rewraps it like any other
                ' failure.
                Throw New Exception("No recibí los parámetros correctamente.")
            End If

        Catch ex As Exception
            Dim msg As String = "CLS_DashBoard_ColumnConfiguration.Convert2DataObject: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

#End Region

#Region "Propiedades Solo Lectura"

#End Region

#Region "Propiedades de Solo Escritura"


#End Region

#Region "Métodos"

#Region "Insert"

    ''' <summary>
    ''' Insertar una nueva Sucursal en el Book.
    ''' </summary>
    ''' <returns></returns>
    Public Function Insert() As Integer

        Try
            ' Only properties that have a field constant are written, 13 in all; num_doc is not
            ' sent. The return value is whatever Functions.InsertinBook returns.
            Dim Headers As New List(Of CLS_FieldValues)
            Headers.Add(New CLS_FieldValues(StreetField, Me.Calle, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(DistrictField, Me.Colonia, ModEnums.FieldType.Texto))
            ' Numeric properties are turned into strings with CStr and tagged Numero, while text
            ' properties are tagged Texto; for example CP 6600 is sent as "6600".
            Headers.Add(New CLS_FieldValues(PostalCodeField, CStr(Me.CP), ModEnums.FieldType.Numero))
            Headers.Add(New CLS_FieldValues(EmailField, Email, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(StateIdField, CStr(Me.IdEstado), ModEnums.FieldType.Numero))
            Headers.Add(New CLS_FieldValues(FaxField, Me.Fax, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(LocalityField, Me.Localidad, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(CityField, Me.Municipio, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(OutsideNumField, Me.NoExterior, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(InsideNumField, Me.NoInterior, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(NameField, Me.Nombre, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(Phone1Field, Me.Telefono, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(Phone2Field, Me.Telefono2, ModEnums.FieldType.Texto))
            Return Functions.InsertinBook(BookName, Headers, Nothing)
        Catch ex As Exception
            Dim msg As String = "Sucursal.Insert: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region
#Region "Update"

    ''' <summary>
    ''' Actualizar los datos de la Sucursal.
    ''' </summary>
    ''' <returns></returns>
    Public Function Update() As Integer
        Try
            ' Sends the same 13 fields as Insert, with Num_doc first. Id must already hold the
            ' record key, for example after New(Id) or FindBy, because a new object has Id 0.
            Dim Headers As New List(Of CLS_FieldValues)
            Headers.Add(New CLS_FieldValues("Num_doc", CStr(Me.Id), ModEnums.FieldType.Numero))
            Headers.Add(New CLS_FieldValues(StreetField, Me.Calle, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(DistrictField, Me.Colonia, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(PostalCodeField, CStr(Me.CP), ModEnums.FieldType.Numero))
            Headers.Add(New CLS_FieldValues(EmailField, Me.Email, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(StateIdField, CStr(Me.IdEstado), ModEnums.FieldType.Numero))
            Headers.Add(New CLS_FieldValues(FaxField, Me.Fax, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(LocalityField, Me.Localidad, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(CityField, Me.Municipio, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(OutsideNumField, Me.NoExterior, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(InsideNumField, Me.NoInterior, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(NameField, Me.Nombre, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(Phone1Field, Me.Telefono, ModEnums.FieldType.Texto))
            Headers.Add(New CLS_FieldValues(Phone2Field, Me.Telefono2, ModEnums.FieldType.Texto))
            ' Id goes both in the field list and as the Long key argument. The result is whatever
            ' Functions.UpdateinBook returns.
            Return Functions.UpdateinBook(BookName, Headers, Nothing, CLng(Me.Id))
        Catch ex As Exception
            Dim msg As String = "Sucursal.Update: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#Region "FindBy"
    ''' <summary>
    ''' Query-by-example: each property that differs from its default adds an equality condition,
    ''' and the conditions are joined with "and".
    ''' </summary>
    Public Shared Function FindBy(Sucursal As Sucursal) As List(Of Sucursal)
        ''' <summary>
        ''' Buscar sucursales por los valores que difieren de los default.
        ''' </summary>
        ''' <param name="Sucursal"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Try

            If Sucursal IsNot Nothing Then
                Dim Header As String = Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(Header) Then
                    Dim Wheres As New Text.StringBuilder
                    ' Supplies the default values. String properties are compared trimmed and
                    ' upper-cased, so a Calle of "  " counts as default and adds no filter.
                    Dim DefSucursal As New Sucursal

                    With Sucursal
                        If .Calle.Trim.ToUpper <> DefSucursal.Calle.Trim.ToUpper Then
                            ' Adds " and " only when a condition is already present, so the first
                            ' condition has no leading separator.
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            ' The filter uses the untrimmed value. Doubling each apostrophe keeps
                            ' it inside the SQL literal, so "5'A" is written as '5''A'.
                            Wheres.AppendFormat("{0} = '{1}'", StreetField, .Calle.Replace("'", "''"))
                        End If

                        If .Colonia.Trim.ToUpper <> DefSucursal.Colonia.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", DistrictField, .Colonia.Replace("'", "''"))
                        End If

                        ' CP is compared against 0 and written inside quotes as the text of the
                        ' number.
                        If .CP <> DefSucursal.CP Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", PostalCodeField, .CP)
                        End If

                        If .Email.Trim.ToUpper <> DefSucursal.Email.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", EmailField, .Email.Replace("'", "''"))
                        End If

                        If .Fax.Trim.ToUpper <> DefSucursal.Fax.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", FaxField, .Fax.Replace("'", "''"))
                        End If

                        If Not .IdEstado = DefSucursal.IdEstado Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", StateIdField, .IdEstado)
                        End If

                        ' The key filter is an unquoted number, for example "num_doc = 15".
                        If Not .Id = DefSucursal.Id Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("num_doc = {0}", .Id)
                        End If

                        If .Localidad.Trim.ToUpper <> DefSucursal.Localidad.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", LocalityField, .Localidad.Replace("'", "''"))
                        End If

                        If .Municipio.Trim.ToUpper <> DefSucursal.Municipio.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", CityField, .Municipio.Replace("'", "''"))
                        End If

                        If .NoExterior.Trim.ToUpper <> DefSucursal.NoExterior.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", OutsideNumField, .NoExterior.Replace("'", "''"))
                        End If

                        If .NoInterior.Trim.ToUpper <> DefSucursal.NoInterior.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", InsideNumField, .NoInterior.Replace("'", "''"))
                        End If

                        If .Nombre.Trim.ToUpper <> DefSucursal.Nombre.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", NameField, .Nombre.Replace("'", "''"))
                        End If

                        ' Pais has no field constant, so the column name "Pais" is written
                        ' literally.
                        If .Pais.Trim.ToUpper <> DefSucursal.Pais.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("Pais = '{0}'", .Pais.Replace("'", "''"))
                        End If

                        If .Telefono.Trim.ToUpper <> DefSucursal.Telefono.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", Phone1Field, .Telefono.Replace("'", "''"))
                        End If

                        If .Telefono2.Trim.ToUpper <> DefSucursal.Telefono2.Trim.ToUpper Then
                            If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                            Wheres.AppendFormat("{0} = '{1}'", Phone2Field, .Telefono2.Replace("'", "''"))
                        End If
                    End With

                    ' The conditions appear in the order of the If blocks. With CP 6600 and Nombre
                    ' "Norte" the clause becomes "CodigoPostal = '6600' and Nombre = 'Norte' and
                    ' num_doc > 0".
                    If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")

                    ' Always appended, so an all-default example still yields a valid WHERE
                    ' clause, "num_doc > 0", which selects every row with a positive key.
                    Wheres.Append("num_doc > 0")
                    Dim Qry As String = String.Format("select * from {0} where {1};", Header, Wheres.ToString)
                    Dim Tbl As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Qry, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    If Tbl IsNot Nothing AndAlso Tbl.Rows.Count > 0 Then
                        Dim Result As New List(Of Sucursal)
                        For Each Dr As DataRow In Tbl.Rows
                            If Not IsDBNull(Dr("num_doc")) Then
                                ' Each row goes through New(Row), so a single row whose postal
                                ' code is not numeric makes the whole FindBy throw.
                                Result.Add(New Sucursal(Row:=Dr))
                            End If
                        Next
                        Return Result
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una referencia de la clase Sucursal.")
            End If

            ' Reached when the query returns no rows: the result is Nothing, not an empty list, so
            ' callers must check for Nothing.
            Return Nothing

        Catch ex As Exception
            Dim msg As String = "Sucursal.FindBy: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region
#Region "GetAll"

#End Region
#End Region

End Class

#End Region

End Namespace
