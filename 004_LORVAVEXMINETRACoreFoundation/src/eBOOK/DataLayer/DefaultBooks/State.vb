Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessRules
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL


Namespace eBOOK.DataLayer.DefaultBooks

    Public Class State

#Region "Constantes de la Clase"

        ''' <summary>
        ''' This book name resolves the header table through GetHeaderTableName and the book id
        ''' through CLS_Conf_Bloq. Every query in this class depends on it.
        ''' </summary>
        Public Const BookName As String = "eEstate"

#End Region

#Region "Nombres de Campos del Book"
        ''' <summary>
        ''' These names are used both to build SQL and to read DataRow columns. They must match the
        ''' header table's column names exactly.
        ''' </summary>
        Public Shared NameField As String = "Name05"
        Public Shared AbbreviationField As String = "Abbreviation05"
        Public Shared CountryIdField As String = "CountryId05"
#End Region

#Region "Propiedades de la Clase"
        Protected m_Id As Int32
        ''' <summary>
        ''' FindBy relies on these initial values to tell a given field from an unset one. Changing
        ''' a default changes which fields it filters on.
        ''' </summary>
        Protected m_Name05 As String = ""
        Protected m_Abbreviation05 As String = ""
        Dim m_CountryId05 As Int32
#End Region

#Region "Propiedades"

        Public Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
            Set(ByVal value As Integer)
                Me.m_Id = value
            End Set
        End Property

        Public Property Name05() As String
            Get
                Return Me.m_Name05
            End Get
            Set(ByVal value As String)
                Me.m_Name05 = value
            End Set
        End Property

        Public Property Abbreviation05() As String
            Get
                Return Me.m_Abbreviation05
            End Get
            Set(ByVal value As String)
                Me.m_Abbreviation05 = value
            End Set
        End Property

        Public Property CountryId05() As Integer
            Get
                Return Me.m_CountryId05
            End Get
            Set(ByVal value As Integer)
                Me.m_CountryId05 = value
            End Set
        End Property

#End Region

#Region "Constructores de la clase"
        Public Sub New()
            'Nada que iniciar'
        End Sub

        ''' <summary>
        ''' If no row has this num_doc, or no header table name is found, the object keeps its
        ''' defaults (Id 0, empty strings) and no error is raised.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            'Recupera el elemento a partir del Id'
            GetData(Id)
        End Sub

        ''' <summary>
        ''' The row must contain num_doc, Name05, Abbreviation05 and CountryId05 under those names.
        ''' Rows from the CountryId overload of GetSimpleHelpTable use the aliases Id, Code and
        ''' Name, so they cannot be loaded this way.
        ''' </summary>
        Public Sub New(ByVal Row As DataRow)
            'Recupera el elemento a partir del Row'
            GetData(Row)
        End Sub

#End Region

#Region "Métodos para la Obtencion de datos"

        ''' <summary>
        ''' Metodo que se encarga de obtener el resgitro de la clase mediante un valor identificador(Id).
        ''' </summary>
        ''' <param name="Id">Valor identificador que se utilizara como filtro</param>
        ''' <remarks></remarks>
        Protected Overridable Sub GetData(ByVal Id As Integer)
            Try

                'Obtenemos el nombre de la tabla de encabezado de acuerdo al parametro Id'
                Dim TableName = GetHeaderTableName(BookName)

                ' A missing or blank table name skips the query without an error, so the object is
                ' left unloaded.
                If TableName IsNot Nothing AndAlso TableName.Trim <> "" Then

                    'Obtenemos la consulta'
                    Dim Query = String.Format("select * from {0} where num_doc = {1};", TableName, Id)

                    'Obtenemos el objeto Datatable con la informacion utilizando un filtro espeficio para eBook'
                    Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                    'Verificamos si hay datos en el objeto Datatable'
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        'Hay datos que procesar'
                        GetData(dt.Rows(0))

                    End If

                End If

            Catch ex As Exception
                Console.WriteLine("Estate.GetData: " & ex.Message)
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Metodo que se encarga de poblar(llenar) la clase con los datos obtenidos.
        ''' </summary>
        ''' <param name="Row">Objeto DataRow de donde se obtienen los valores de la clase</param>
        ''' <remarks></remarks>
        Protected Overridable Sub GetData(ByVal Row As DataRow)
            Try

                'Verificamos si el Row trae informacion.'
                If Row IsNot Nothing Then

                    ' A null num_doc leaves Id at whatever it held before. Likewise a null country
                    ' below leaves CountryId05 unchanged.
                    If Not IsDBNull(Row("num_doc")) Then Me.Id = Row("num_doc")
                    ' ToString turns DBNull into an empty string, so null text columns load as "".
                    ' A column missing from the row raises an error, which is rewrapped below.
                    Me.Name05 = Row.Item(NameField).ToString.Trim
                    Me.Abbreviation05 = Row.Item(AbbreviationField).ToString.Trim
                    If Not IsDBNull(Row(CountryIdField)) Then Me.CountryId05 = Row(CountryIdField)

                End If

            Catch ex As Exception
                Dim exMessage As String = "Estate.GetData: " & ex.Message
                Console.WriteLine(exMessage)
                ' Callers get a plain Exception carrying only the prefixed message. The original
                ' exception type is not passed on.
                Throw New Exception(exMessage)
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Metodo que permite dar de alta el estado dentro de la tabla de encabezado
        ''' </summary>
        ''' <returns>Integer con el resultado de la alta</returns>
        ''' <remarks></remarks>
        Public Overridable Function Insert() As Integer
            Try

                ' num_doc is not sent on insert. The abbreviation goes as FieldType.Clave, while
                ' the name goes as Texto.
                Dim fieldsvalue As New List(Of CLS_FieldValues)
                fieldsvalue.Add(New CLS_FieldValues(NameField, Name05, ModEnums.FieldType.Texto))
                fieldsvalue.Add(New CLS_FieldValues(AbbreviationField, Abbreviation05, ModEnums.FieldType.Clave))
                fieldsvalue.Add(New CLS_FieldValues(CountryIdField, CountryId05, ModEnums.FieldType.Numero))
                Return InsertinBook(BookName, fieldsvalue, Nothing)
            Catch ex As Exception
                Console.WriteLine("Product.insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try

        End Function
        ''' <summary>
        ''' Metodo que permite actualizar la información del estado, dentro de la tabla de encabezado
        ''' </summary>
        ''' <returns>Integer que devuelve el error, -1 generico o 0 si se realizó correctamente </returns>
        ''' <remarks></remarks>
        Public Overridable Function Update() As Integer
            Try

                Dim fieldsvalue As New List(Of CLS_FieldValues)
                ' Id must already hold the row's num_doc, for example from the Id constructor. It
                ' is sent both as a field and as the key to UpdateinBook.
                fieldsvalue.Add(New CLS_FieldValues("num_doc", m_Id, ModEnums.FieldType.Numero))
                fieldsvalue.Add(New CLS_FieldValues(NameField, Name05, ModEnums.FieldType.Texto))
                fieldsvalue.Add(New CLS_FieldValues(AbbreviationField, Abbreviation05, ModEnums.FieldType.Clave))
                fieldsvalue.Add(New CLS_FieldValues(CountryIdField, CountryId05, ModEnums.FieldType.Numero))
                Return UpdateinBook(BookName, fieldsvalue, Nothing, m_Id)
            Catch ex As Exception
                Console.WriteLine("Country.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                ' Unlike Insert, which rethrows, Update reports any exception as -1 and does not
                ' throw.
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Metodo que se encarga de obtener un listado de objetos de la clase actual mediante los 
        ''' campos con valores que cuenta la clase actual.
        ''' </summary>
        ''' <returns>Listado de objetos de la clase actual</returns>
        ''' <remarks></remarks>
        Public Shared Function FindBy(ByVal Estate As State) As List(Of State)
            ' The result is Nothing, not an empty list, when Estate is Nothing or the query finds
            ' no rows. Callers must check for Nothing before iterating.
            Try
                'Verificamos si se proporciono un objeto de la clase State'
                If Estate IsNot Nothing Then

                    'Obtenemos el nombre de la tabla de encabezado del book eEstate'
                    Dim TableName = GetHeaderTableName(BookName)

                    'Verificamos si se obtuvo el nombre de la tabla de encabezado'
                    If Not (String.IsNullOrEmpty(TableName)) Then

                        'Independientemente de quien se reciba valido para todos los casos los siguientes datos: Clave, Nombre'

                        'Obtenemos un objeto de la clase State sin valores asignados por Default"
                        Dim DefaultEstate As New State()
                        ' A field becomes a filter only when it differs from a fresh State(): Id
                        ' 0, empty strings, CountryId 0. So a search can never ask for Id 0, an
                        ' empty name or abbreviation, or country 0. Conditions are joined with
                        ' "and" in the order Id, abbreviation, name, country.
                        Dim strCondition As New StringBuilder
                        Dim strQuery As String

                        ' When every field is at its default, the where clause is only "num_doc >
                        ' 0", so the call returns all numbered states ordered by name.
                        With Estate 'State"

                            'Verificamos si se proporciono Id dentro del objeto de estados"
                            If Not (.Id = DefaultEstate.Id) Then
                                'Existe la condición"
                                If Not (strCondition.ToString.Trim = "") Then strCondition.Append(" and ") 'Existe otra condicion que unir"
                                strCondition.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If

                            'Verificamos si se proporciono Clave dentro del objeto de estados"
                            If Not (.Abbreviation05.Trim.ToUpper = DefaultEstate.Abbreviation05.Trim.ToUpper) Then
                                'Existe la condición"
                                If Not (strCondition.ToString.Trim = "") Then strCondition.Append(" and ") 'Existe otra condicion que unir"
                                ' The default test trims and uppercases the value, so an all-blank
                                ' abbreviation is treated as not given. When the value is used, it
                                ' goes into SQL untrimmed with single quotes doubled, and the
                                ' match is exact.
                                strCondition.AppendFormat("{0} = '{1}'", AbbreviationField, .Abbreviation05.Replace("'", "''"))
                            End If

                            'Verificamos si se proporciono Nombre dentro del objeto de estados"
                            If Not (.Name05.Trim.ToUpper = DefaultEstate.Name05.Trim.ToUpper) Then
                                'Existe la condición"
                                If Not (strCondition.ToString.Trim = "") Then strCondition.Append(" and ") 'Existe otra condicion que unir"
                                ' For example, Name05 = "O'Higgins" with CountryId05 = 1 gives
                                ' "Name05 = 'O''Higgins' and CountryId05 = 1 and num_doc > 0".
                                strCondition.AppendFormat("{0} = '{1}'", NameField, .Name05.Replace("'", "''"))
                            End If

                            'Verificamos si se proporciono Pais dentro del objeto de estados"
                            If Not (.CountryId05 = DefaultEstate.CountryId05) Then
                                'Existe la condición"
                                If Not (strCondition.ToString.Trim = "") Then strCondition.Append(" and ") 'Existe otra condicion que unir"
                                strCondition.AppendFormat("{0} = {1}", CountryIdField, .CountryId05)
                            End If

                        End With

                        'Agregamos el filtro adicional"
                        If Not (strCondition.ToString.Trim = "") Then strCondition.Append(" and num_doc > 0") Else strCondition.Append(" num_doc > 0")

                        'Formamos la consulta"
                        strQuery = String.Format("select * from {0} where {1} order by {2}", TableName, strCondition, NameField)

                        'Realizamos la consulta sobre el esquema de encabezado"
                        Dim dt As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(strQuery, CONFIG.SystemConnectionString)

                        'Verificamos si la consulta genero datos"
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            'Hay datos que podemos procesar"
                            Dim itens As New List(Of State)

                            'Procesamos la informacion obtenida"
                            For Each row As DataRow In dt.Rows
                                ' Rows with a null num_doc are skipped. Each remaining row is read
                                ' again through the overridable GetData(Row).
                                If Not IsDBNull(row("num_doc")) Then itens.Add(New State(row))
                            Next

                            'Retornamos la coleccion obtenida
                            Return itens

                        End If

                    Else
                        ' This message is logged and rethrown by the Catch below with the
                        ' "Estate.FindBy: " prefix added.
                        Throw New Exception("Estate.FindBy: No encontré la tabla de encabezado")
                    End If

                End If

            Catch ex As Exception
                Console.WriteLine("Estate.FindBy: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Se encarga de recuperar la tabla Helper del Book
        ''' </summary>
        ''' <returns>Tabla de apoyo con los estados</returns>
        ''' <remarks></remarks>

        Public Shared Function GetSimpleHelpTable() As DataTable
            ' Returns num_doc, Abbreviation05, Name05 and CountryId05 under their own column
            ' names, in no set order. Only rows with num_doc > 0 are included.
            Try

                'Obtenemos el nombre de la tabla de encabezado del'
                Dim TableName = GetHeaderTableName(BookName)

                'Validamos si se encontro la tabla de encabezado'
                If Not (String.IsNullOrEmpty(TableName)) Then

                    Dim sbQuery As New System.Text.StringBuilder()
                    sbQuery.AppendLine("select ")
                    sbQuery.AppendLine(String.Format("{0}, ", "num_doc"))
                    sbQuery.AppendLine(String.Format("{0}, ", AbbreviationField))
                    sbQuery.AppendLine(String.Format("{0}, ", NameField))
                    sbQuery.AppendLine(String.Format("{0} ", CountryIdField))
                    sbQuery.AppendLine(String.Format("from {0} ", TableName))
                    sbQuery.AppendLine(String.Format("where {0} > 0;", "num_doc"))

                    'Obtenemos el objeto Datatable con la informacion utilizando un filtro esp'
                    Return DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sbQuery.ToString, CONFIG.SystemConnectionString)

                Else
                    Throw New Exception("No encontré la tabla de encabezado del book eEstate")
                End If

            Catch ex As Exception
                Dim exMessage As String = "Estate.GetSimpleHelpTable: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function
        ''' <summary>
        ''' Columns are renamed to Id, Code and Name, so consumers bind to those aliases. Only
        ''' numbered states of the given country are returned, in no set order.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable(ByVal CountryId As Integer) As DataTable
            Try

                'Obtenemos el nombre de la tabla de encabezado del'
                Dim TableName = GetHeaderTableName(BookName)

                'Validamos si se encontro la tabla de encabezado'
                If Not (String.IsNullOrEmpty(TableName)) Then

                    'Obtenemos la consulta'
                    Dim Query = String.Format("select num_doc as Id, {0} as Code, {1} as Name from {2} where num_doc > 0 AND " & CountryIdField & " = " & CountryId, AbbreviationField, NameField, TableName)

                    'Obtenemos el objeto Datatable con la informacion utilizando un filtro esp'
                    Return DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)

                Else
                    Throw New Exception("No encontré la tabla de encabezado del book eEstate")
                End If

            Catch ex As Exception
                Dim exMessage As String = "Estate.GetSimpleHelpTable: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try
        End Function

        ''' <summary>
        ''' Metodo que se encarga de validar la existencia de información estática (Estados) para México
        ''' </summary>
        ''' <returns>Integer que nos indica si se ejecutó o no una instrucción de alta (del sistema por afectación a Conf_Bloq)</returns>
        ''' <remarks></remarks>
        Public Shared Function VerifyStateData() As Integer
            ' Seeding happens only while the book has no assigned document number. Once any number
            ' is assigned, later calls change nothing and return 0.
            Dim rowsAffected As Integer = 0
            Try

                'Verificamos si ya le han asignado documentos'
                If CLS_Book.GetLastAssignedDocumentNumber(BookName) = 0 Then

                    'Creamos el objeto que almacena la consulta generada'
                    Dim strQuery As New System.Text.StringBuilder
                    ' Seeding runs as one batch in this order: the 32 inserts, then num_doc copied
                    ' from cve_enc, then fol_act recomputed. The fol_act step counts only rows
                    ' with num_doc > 0, so it must come after the num_doc update.
                    Dim headerTableName = GetHeaderTableName(BookName)

                    'Verificamos si se obtuvo el nombre de la tabla de encabeza'
                    If headerTableName IsNot Nothing AndAlso headerTableName.Trim <> "" Then

                        'Construimos la columnas, las que ya se que van'
                        Dim strInsertStatic As String = String.Format("insert into {0} (" & CLS_Book.MinetraVariables() & ", {1}, {2}) values (" & CLS_Book.MinetraWrite(New CLS_Conf_Bloq().GetBookId(BookName)) & ",", headerTableName, NameField, CountryIdField)

                        'Construimos las querys, las que ya se que van'

                        'Los 31 estados de la república mexicana + 1 el de la ciudad de mexico'
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Aguascalientes"), 1))
                        ' Every seeded state gets country id 1, written as the quoted literal '1'.
                        ' Abbreviation05 is never written by the seed.
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Baja California"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Baja California Sur"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Campeche"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Chiapas"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Chihuahua"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Coahuila de Zaragoza"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Colima"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Distrito Federal"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Durango"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Guanajuato"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Guerrero"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Hidalgo"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Jalisco"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Mexico"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Michoacan de Ocampo"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Morelos"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Nayarit"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Nuevo Leon"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Oaxaca"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Puebla"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Queretaro de Arteaga"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Quintana Roo"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("San Luis Potosi"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Sinaloa"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Sonora"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Tabasco"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Tamaulipas"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Tlaxcala"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Veracruz-Llave"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Yucatan"), 1))
                        strQuery.AppendLine(String.Format(strInsertStatic.ToString & " '{0}', '{1}');", PROCNASA.Funciones.sqlEscape("Zacatecas"), 1))

                        'Asignamos el numero de documento a partir de la clave de encabezado'
                        strQuery.AppendLine(String.Format("update {0} set num_doc = cve_enc;", headerTableName))

                        'Actualizamos Conflbloq'
                        strQuery.AppendLine(String.Format("update dbconf_bloq set fol_act = (select max(cve_enc)+1 from {0} where num_doc > 0) where cve_bloq = {1};", headerTableName, New CLS_Conf_Bloq().GetBookId(BookName)))

                        'Preparamos la consulta final para ser ejecutada'
                        Dim transaction As New System.Text.StringBuilder
                        ' The transaction wrapper and @@error check are text inside the batch.
                        ' SqlHelper.ExecuteNonQuery sends the whole script as a single call.
                        transaction.AppendLine("set xact_abort on;")
                        transaction.AppendLine("begin tran;")
                        transaction.Append(strQuery.ToString)
                        transaction.AppendLine("if @@error = 0")
                        transaction.AppendLine("commit tran;")
                        transaction.AppendLine("else")
                        transaction.AppendLine("rollback tran;")
                        rowsAffected = SqlHelper.ExecuteNonQuery(transaction.ToString, CONFIG.SystemConnectionString)

                    End If

                Else 'Ya hay datos asignados y con esto evitaremos actualizar información innecesariamente

                    'Reportamos que no se ejecutó una sentencia de alta'
                    rowsAffected = 0

                End If

            Catch ex As Exception
                Dim exMessage As String = "State.VerifyStateData: " & ex.Message
                Console.WriteLine(exMessage)
                Throw New Exception(exMessage)
            End Try

            ' This is 0 when seeding was skipped, either because numbers were already assigned or
            ' because no header table name was found. Otherwise it is whatever ExecuteNonQuery
            ' returned for the batch.
            Return rowsAffected

        End Function

    End Class
End Namespace
