' Reads and writes records of the iDBConnection book, whose physical header table name is looked
' up at run time. Lookups build a SELECT against that table and run it through
' SQLDisconectedSchema.ExecuteDatatable. Each returned DataRow becomes a
' CLS_DatabaseConnectionInfo through the shared row-mapping GetEntityObject, which every reader
' calls. Insert and Update instead hand a list of column/value pairs to the book-level
' InsertinBook and UpdateinBook helpers. The shared readers use the global system connection
' string, while the instance lookup uses the ConnectionString property that the constructor seeds
' from the global configuration.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer.InternalBooks

    Public Class CLS_DatabaseConnection

        ''' <summary>
        ''' Book key passed to the header-table lookups and to InsertinBook/UpdateinBook; all table
        ''' access in this class is resolved through it.
        ''' </summary>
        Public Const BookName As String = "iDBConnection"
        ''' <summary>
        ''' Connection used only by the instance GetEntityObject overload. It stays Nothing when the
        ''' global configuration has no system connection string, so callers must assign it before
        ''' that lookup.
        ''' </summary>
        Private m_ConnectionString As String

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Sub New()
            ' Copies the system connection string only when the global config exists and the value
            ' is non-empty, so an instance built before configuration is available has no
            ' connection.
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                m_ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Looks up one record by its num_doc key using the global system connection string. It
        ''' returns Nothing when the header table name is blank or no row matches. For example, Id
        ''' 42 gives select * from &lt;table&gt; where num_doc = 42; with the number left unquoted
        ''' because Id is numeric.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Long) As CLS_DatabaseConnectionInfo
            Dim functionReturnValue As CLS_DatabaseConnectionInfo = Nothing

            Try

                Dim objScheduler As New CLS_MAESTRA

                Dim tablename As String = objScheduler.GetHeaderTableName(BookName)
                If tablename IsNot Nothing AndAlso tablename.Trim() <> "" Then

                    'consultamos por el servicio
                    Dim Query As String = String.Format("select * from {0} where {1} = {2};", tablename, "num_doc", Id)

                    Dim dt = SQLDisconectedSchema.ExecuteDatatable(Query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    ' Only the first row is mapped; any further rows with the same num_doc are
                    ' ignored.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        Dim row As DataRow = dt.Rows(0)
                        ' Resolves to the DataRow overload, not a recursive call.
                        functionReturnValue = GetEntityObject(row)

                    End If
                End If

            Catch ex As Exception
                ' Writes the message to the console and throws the same exception object on to the
                ' caller.
                Dim message = String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(message)
                Throw ex
            End Try

            Return functionReturnValue
        End Function

        ''' <summary>
        ''' Finds the record for a program name and section name pair, using this instance's
        ''' ConnectionString for both the table-name lookup and the query. Rows with num_doc of zero
        ''' or below are excluded. If several rows match only the first is returned, and Nothing is
        ''' returned when none do.
        ''' </summary>
        Public Function GetEntityObject(ByVal ProgramName As String, ByVal SectionName As String) As CLS_DatabaseConnectionInfo
            Dim functionReturnValue As CLS_DatabaseConnectionInfo = Nothing

            Try

                Dim MaestraBLL As New CLS_MAESTRA
                ' Points the table-name lookup at the same connection that the query below will
                ' use.
                MaestraBLL.ConnectionString = Me.ConnectionString

                Dim tablename As String = MaestraBLL.GetHeaderTableName(BookName)
                Dim ConnString As String = Me.ConnectionString

                If tablename IsNot Nothing AndAlso tablename.Trim() <> "" Then

                    Dim query As New StringBuilder()
                    query.AppendLine(String.Format("select * from {0} ", tablename))
                    ' Both names are escaped with sqlEscape before being placed inside single
                    ' quotes in the WHERE clause.
                    query.AppendLine(String.Format("where {0} = '{1}' ", "eProgramName", PROCNASA.Funciones.sqlEscape(ProgramName)))
                    query.AppendLine(String.Format("and {0} = '{1}' and {2} > 0", "eProgramSectionName", PROCNASA.Funciones.sqlEscape(SectionName), "num_doc"))

                    'consultamos por el servicio
                    Dim dt = SQLDisconectedSchema.ExecuteDatatable(query.ToString(), ConnString)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        Dim row As DataRow = dt.Rows(0)
                        functionReturnValue = GetEntityObject(row)

                    End If

                End If

            Catch ex As Exception
                Dim message = String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(message)
                Throw ex
            End Try

            Return functionReturnValue
        End Function

        ''' <summary>
        ''' Maps one DataRow to a CLS_DatabaseConnectionInfo. The row must contain every column read
        ''' below or the indexer throws. A Nothing row raises an exception that is logged and
        ''' rethrown by the Catch.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_DatabaseConnectionInfo

            Try

                Dim entity As New CLS_DatabaseConnectionInfo

                If Row IsNot Nothing Then

                    With entity

                        ' num_doc and eDatabaseType are guarded against DBNull and keep the
                        ' entity's defaults when null. The text columns go through ToString, which
                        ' turns DBNull into an empty string, and are then trimmed.
                        If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))

                        .Database = Row("eDatabase").ToString.Trim()

                        ' The stored integer is cast straight to the enum, so a number outside the
                        ' enum's named members is still accepted without error.
                        If Not IsDBNull(Row("eDatabaseType")) Then .DatabaseType = CType(CInt(Row("eDatabaseType")), CLS_DatabaseConnectionInfo.eDatabaseType)

                        .Password = Row("ePassword").ToString.Trim()

                        .ProgramName = Row("eProgramName").ToString.Trim()
                        .ProgramSectionName = Row("eProgramSectionName").ToString.Trim()
                        .Server = Row("eServer").ToString.Trim()
                        .UserName = Row("eUserName").ToString.Trim()

                    End With

                Else
                    Throw New Exception("No recibí el registro para crear el objeto BookEvent")
                End If

                Return entity

            Catch ex As Exception
                Dim message = String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(message)
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Adds a new record from ConnInfo. num_doc is not sent, so the key is left to
        ''' InsertinBook, and the Integer that InsertinBook returns is passed back unchanged.
        ''' </summary>
        Public Shared Function Insert(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As Integer
            Try

                Dim ObjFields As New List(Of CLS_FieldValues)

                With ConnInfo
                    ObjFields.Add(New CLS_FieldValues("eDatabase", .Database, ModEnums.FieldType.Texto))
                    ' The enum is stored as its integer text; for example, a type whose value is 1
                    ' is sent as "1" tagged as a number field.
                    ObjFields.Add(New CLS_FieldValues("eDatabaseType", CStr(CInt(.DatabaseType)), ModEnums.FieldType.Numero))
                    ObjFields.Add(New CLS_FieldValues("ePassword", .Password, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eProgramName", .ProgramName, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eProgramSectionName", .ProgramSectionName, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eServer", .Server, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eUserName", .UserName, ModEnums.FieldType.Texto))
                End With

                Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, ObjFields, Nothing)

            Catch ex As Exception
                Dim message = String.Format("CLS_DatabaseConnection.Insert: {0}", ex.Message)
                Console.WriteLine(message)
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' Writes every field of ConnInfo back to the record identified by ConnInfo.Id. num_doc
        ''' appears in the field list and is also passed as the target key, and the Long result of
        ''' UpdateinBook is returned unchanged.
        ''' </summary>
        Public Shared Function Update(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As Long
            Try
                Dim ObjFields As New List(Of CLS_FieldValues)

                With ConnInfo
                    ObjFields.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                    ObjFields.Add(New CLS_FieldValues("eDatabase", .Database, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eDatabaseType", CStr(CInt(.DatabaseType)), ModEnums.FieldType.Numero))
                    ObjFields.Add(New CLS_FieldValues("ePassword", .Password, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eProgramName", .ProgramName, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eProgramSectionName", .ProgramSectionName, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eServer", .Server, ModEnums.FieldType.Texto))
                    ObjFields.Add(New CLS_FieldValues("eUserName", .UserName, ModEnums.FieldType.Texto))
                End With

                Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, ObjFields, Nothing, ConnInfo.Id)

            Catch ex As Exception
                Dim message = String.Format("CLS_ScheduleAppointment.Update: {0}", ex.Message)
                Console.WriteLine(message)
                Throw ex
            End Try
        End Function

        ''' <summary> 
        ''' Genera el cadena de conexión a la base de datos basado en el tipo.
        ''' </summary>
        ''' <param name="ConnInfo">Información de la conexión a la base de datos.</param> 
        Public Shared Function GetConnectionString(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As String

            ' Only the _SqlServer type builds a string, via BuildSQLConnectionString from server,
            ' user, password and database. Any other DatabaseType falls through the Select Case
            ' and the method returns an empty string.
            Dim fnReturnValue As String = ""

            Try
                If ConnInfo IsNot Nothing Then

                    With ConnInfo

                        Select Case .DatabaseType

                            Case CLS_DatabaseConnectionInfo.eDatabaseType._SqlServer
                                fnReturnValue = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(.Server, .UserName, .Password, .Database)

                        End Select

                    End With
                Else
                    Throw New Exception("No recibi los parámetros necesarios para ejecutar esta funcion.")
                End If
            Catch ex As Exception
                ' Failures are rethrown as a new plain Exception whose message carries this
                ' method's prefix, so callers see the wrapped text rather than the original
                ' exception type.
                Dim message As String = String.Format("CLS_DatabaseConnection.GetConnectionString: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try

            Return fnReturnValue

        End Function

        ''' <summary>
        ''' Retorna el(los) registro(s) en maestra para el libro [iDBConnection] que correspondan a la información enviada como parámetro.</summary>
        ''' <param name="ConnString"> Variable que contiene la información de conexiones SQL Server de la aplicación.</param>
        ''' <returns>
        ''' Retorna una lista de instancias de la clase CLS_DatabaseConnectionInfo con el resultado de la consulta a la tabla.</returns>
        Public Shared Function FindBy(ByVal ConnString As CLS_DatabaseConnectionInfo) As List(Of CLS_DatabaseConnectionInfo)

            ' Stays Nothing when no row matches, so callers get Nothing rather than an empty list.
            Dim fnReturnValue As List(Of CLS_DatabaseConnectionInfo) = Nothing

            Try
                If ConnString IsNot Nothing Then
                    ' Uses the shared Functions lookup for the table name. A blank name is an
                    ' error here, whereas the GetEntityObject lookups just return Nothing.
                    Dim tablename As String = Functions.GetHeaderTableName(BookName)
                    If Not String.IsNullOrEmpty(tablename) Then

                        ' A default-constructed instance serves as the marker for an unset field:
                        ' a criterion is added only for properties whose value differs from it,
                        ' and strings are compared trimmed and upper-cased. Every string property
                        ' on both objects must be non-Nothing, because Trim is called on it.
                        Dim DefaultCLS_DatabaseConnectionInfo As New CLS_DatabaseConnectionInfo
                        Dim strWhere As New StringBuilder

                        With ConnString

                            If .Database.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.Database.Trim.ToUpper Then
                                ' The separator is appended only once some condition already
                                ' exists, so the first condition has no leading and.
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = '{1}'", "eDatabase", PROCNASA.Funciones.sqlEscape(.Database)))
                            End If

                            If .DatabaseType <> DefaultCLS_DatabaseConnectionInfo.DatabaseType Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = {1}", "eDatabaseType", PROCNASA.Funciones.sqlEscape(CStr(CInt(.DatabaseType)))))
                            End If

                            ' Id becomes a num_doc filter only when it differs from the default
                            ' instance's Id.
                            If .Id <> DefaultCLS_DatabaseConnectionInfo.Id Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = {1}", "num_doc", PROCNASA.Funciones.sqlEscape(CStr(.Id))))
                            End If

                            If .Password.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.Password.Trim.ToUpper Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = '{1}'", "ePassword", PROCNASA.Funciones.sqlEscape(.Password)))
                            End If

                            If .ProgramName.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.ProgramName.Trim.ToUpper Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = '{1}'", "eProgramName", PROCNASA.Funciones.sqlEscape(.ProgramName)))
                            End If

                            If .ProgramSectionName.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.ProgramSectionName.Trim.ToUpper Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = '{1}'", "eProgramSectionName", PROCNASA.Funciones.sqlEscape(.ProgramSectionName)))
                            End If

                            If .Server.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.Server.Trim.ToUpper Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")

                                strWhere.Append(String.Format("{0} = '{1}'", "eServer", PROCNASA.Funciones.sqlEscape(.Server)))
                            End If

                            If .UserName.Trim.ToUpper <> DefaultCLS_DatabaseConnectionInfo.UserName.Trim.ToUpper Then
                                If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                                strWhere.Append(String.Format("{0} = '{1}'", "eUserName", PROCNASA.Funciones.sqlEscape(.UserName)))
                            End If

                        End With

                        ' num_doc > 0 is always appended, so the WHERE clause is never empty. A
                        ' criteria object left entirely at its defaults returns every row with a
                        ' positive key. If only ProgramName differs from the default, for example
                        ' set to Payroll, the query ends with where eProgramName = 'Payroll' and
                        ' num_doc > 0.
                        If strWhere.ToString.Trim <> "" Then strWhere.Append(" and ")
                        strWhere.Append(String.Format("{0} > 0", "num_doc"))

                        Dim Sql As String = String.Format("select * from {0} where {1}", tablename, strWhere.ToString)

                        ' The query runs on the global system connection string, not on the
                        ' instance ConnectionString.
                        Dim dt = SQLDisconectedSchema.ExecuteDatatable(Sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                            Dim list As New List(Of CLS_DatabaseConnectionInfo)
                            For Each row As DataRow In dt.Rows
                                ' Each matching row is mapped through the DataRow overload and
                                ' added in table order.
                                list.Add(GetEntityObject(row))
                            Next

                            fnReturnValue = list

                        End If

                    Else
                        Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                    End If

                Else
                    Throw New Exception("No recibí una instacia de connections.")
                End If

            Catch ex As Exception
                ' The missing-table and missing-argument exceptions thrown above are also caught
                ' here and rewrapped with this prefix.
                Dim message As String = String.Format("CLS_DatabaseConnection.FindBy: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try

            Return fnReturnValue

        End Function

    End Class

End Namespace
