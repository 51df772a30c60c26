' Maps rows of table dbDbExec02 (columns id, tipo02, ruta02 and icon02) to and from
' EntityObjects.CLS_OptionTypeInfo by building SQL text and running it against m_ConnectionString.
' Insert, Update and Delete each send one batch that ends in a select, so ExecuteScalar returns
' either the new identity or the affected row count. The GetEntityObject overloads by Id and by
' OptionType fetch a DataTable and pass its first row to the DataRow overload. FindBy uses that
' same overload for every row and builds its where clause through BuildFilterPart. Most methods
' write failures to the console and rethrow them as a new Exception whose message carries a class
' and method prefix.
Imports LORVAVEX.EVRERA

Namespace Welravia.DataLayer

    Public Class CLS_EXEC02

        ''' <summary>
        ''' Backing field shared by every query in the class; it stays Nothing when the default
        ''' constructor finds no [GLOBAL].CONFIG, so the property must be set before use.
        ''' </summary>
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the connection string from [GLOBAL].CONFIG only when that object exists, even if
        ''' its string is empty.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                m_ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Stores the given string as is, with no check for Nothing or empty.
        ''' </summary>
        Public Sub New(ByVal ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Sub

        Public Function Insert(ByVal ExeConfig As EntityObjects.CLS_OptionTypeInfo) As Integer
            Try
                If ExeConfig IsNot Nothing Then
                    With ExeConfig
                        Dim Sql As String = "insert into dbDbExec02 (tipo02, ruta02, icon02) values (" & _
                                            "'" & Funciones.sqlEscape(.OptionType) & "', " & _
                                            "'" & Funciones.sqlEscape(.Path) & "', " & _
                                            "'" & Funciones.sqlEscape(.Icon) & "'); " & _
                                            "select @@identity as Id;"

                        Return CType(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(Sql, m_ConnectionString), Integer)
                    End With
                Else
                    ' This is thrown inside the Try, so it reaches the Catch below and leaves as a
                    ' new Exception prefixed "CLS_EXEC02.Insert: "; the original exception is not
                    ' attached as an inner exception.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXEC02.Insert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Update(ByVal ExeConfig As EntityObjects.CLS_OptionTypeInfo) As Integer
            Try
                If ExeConfig IsNot Nothing Then
                    With ExeConfig
                        Dim Sql As String = String.Format( _
                            "update dbDbExec02 set tipo02 = '{0}', ruta02 = '{1}', icon02 = '{2}' where id = {3}; select @@rowcount as Modificados;", _
                            Funciones.sqlEscape(.OptionType), Funciones.sqlEscape(.Path), Funciones.sqlEscape(.Icon), .Id)

                        Return CType(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(Sql, m_ConnectionString), Integer)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXEC02.Update: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Delete(ByVal ExeConfig As EntityObjects.CLS_OptionTypeInfo) As Integer
            Try
                If ExeConfig IsNot Nothing Then
                    With ExeConfig
                        Dim Sql As String = String.Format("delete dbDbExec02 where id = {0}; select @@rowcount as borrados;", .Id)

                        Return CType(Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(Sql, m_ConnectionString), Integer)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_FILE01.Delete: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Never returns Nothing on success: a missing id yields a new, unloaded
        ''' CLS_OptionTypeInfo, so callers detect "not found" by its default values rather than by a
        ''' null check.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.CLS_OptionTypeInfo
            Dim RetVal As EntityObjects.CLS_OptionTypeInfo = Nothing
            Try
                Dim Sql As String = String.Format("select * from dbdbexec02 where id = {0}", Id)

                Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sql, m_ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    'Si hay datos..
                    'Entonces devuelve un objeto de éste tipo ya cargado
                    RetVal = GetEntityObject(dt.Rows(0))
                Else
                    'No hay datos...
                    'Entonces devuelve un objeto de éste tipo vacío (sin cargar)
                    RetVal = New EntityObjects.CLS_OptionTypeInfo
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXEC02.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return RetVal
        End Function

        ''' <summary>
        ''' Matches tipo02 under the database's own comparison rules; with several matches only the
        ''' first returned row is used, and with no order by that row is not fixed.
        ''' </summary>
        Public Function GetEntityObject(ByVal OptionType As String) As EntityObjects.CLS_OptionTypeInfo
            Dim RetVal As EntityObjects.CLS_OptionTypeInfo = Nothing
            Try
                Dim Sql As String = String.Format("select * from dbdbexec02 where tipo02 = '{0}'", Funciones.sqlEscape(OptionType))

                Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(Sql, m_ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    'Si hay datos..
                    'Entonces devuelve un objeto de éste tipo ya cargado
                    RetVal = GetEntityObject(dt.Rows(0))
                Else
                    'No hay datos...
                    'Entonces devuelve un objeto de éste tipo vacío (sin cargar)
                    RetVal = New EntityObjects.CLS_OptionTypeInfo
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXEC02.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return RetVal
        End Function

        ''' <summary>
        ''' Shared mapper for both lookups and FindBy; a DBNull id leaves .Id at its default, and
        ''' DBNull text columns become "" through ToString before Trim.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_OptionTypeInfo
            Try
                If Row IsNot Nothing Then
                    Dim RetVal As New EntityObjects.CLS_OptionTypeInfo
                    With RetVal
                        ' Row.Item throws if the row lacks one of these columns, and that error is
                        ' wrapped by the Catch below.
                        If Not IsDBNull(Row.Item("id")) Then .Id = CType(Row.Item("id"), Integer)
                        .OptionType = Row.Item("tipo02").ToString.Trim
                        .Path = Row.Item("ruta02").ToString.Trim
                        .Icon = Row.Item("icon02").ToString.Trim
                    End With
                    Return RetVal
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta funcion.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXEC02.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns 0 when no row has the given tipo02, otherwise the id of the first matching row;
        ''' it has no Try, so database errors reach the caller unwrapped.
        ''' </summary>
        Public Function GetId(ByVal OptionType As String) As Integer
            Dim Sql As String = String.Format( _
                "if exists(select id from dbdbexec02 where tipo02 = '{0}') select id from dbdbexec02 where tipo02 = '{0}'; else select 0;", Funciones.sqlEscape(OptionType))
            Return CType(DataAccess.SqlHelper.ExecuteScalar(Sql, ConnectionString), Integer)
        End Function

        ''' <summary>
        ''' Returns every row unmapped and without the console logging and wrapping used elsewhere.
        ''' </summary>
        Public Function GetOptionTypeTable() As DataTable
            Dim Sql As String = "select * from dbdbexec02"
            Return DataAccess.SqlHelper.ExecuteDatatable(Sql, m_ConnectionString)
        End Function

        ''' <summary>
        ''' Query by example: each field that differs from a fresh CLS_OptionTypeInfo becomes an
        ''' equality condition, joined with "and". For example, only Path "C:\a" set gives " where
        ''' ruta02 = 'C:\a'", and no differing field gives all rows. Icon, Path and OptionType must
        ''' not be Nothing, because Trim is called on them.
        ''' </summary>
        Public Function FindBy(ByVal Executable As EntityObjects.CLS_OptionTypeInfo) As List(Of EntityObjects.CLS_OptionTypeInfo)
            Dim RetVal As List(Of EntityObjects.CLS_OptionTypeInfo) = Nothing
            Try
                If Executable IsNot Nothing Then
                    'Instancia del objeto vacío para validar datos cargados.
                    Dim Empty As New EntityObjects.CLS_OptionTypeInfo

                    Dim Filter As New Text.StringBuilder
                    With Executable
                        ' Passing the text built so far lets BuildFilterPart decide whether " and
                        ' " must precede this condition; the trimmed upper-case comparison only
                        ' decides inclusion, and the value is used as given.
                        If .Icon.Trim.ToUpper <> Empty.Icon.Trim.ToUpper Then Filter.Append(BuildFilterPart(Filter.ToString, "icon02", .Icon))
                        If .Id <> Empty.Id Then Filter.Append(BuildFilterPart(Filter.ToString, "id", .Id.ToString))
                        If .Path.Trim.ToUpper <> Empty.Path.Trim.ToUpper Then Filter.Append(BuildFilterPart(Filter.ToString, "ruta02", .Path))
                        If .OptionType.Trim.ToUpper <> Empty.OptionType.Trim.ToUpper Then Filter.Append(BuildFilterPart(Filter.ToString, "tipo02", .OptionType))
                    End With

                    If Filter.ToString.Trim <> String.Empty Then
                        ' The where keyword is added once all parts are known, so no part needs to
                        ' know whether it is first.
                        Filter = New Text.StringBuilder(String.Format(" where {0}", Filter.ToString))
                    End If

                    Dim Sql As String = String.Format("select * from dbDbExec02 {0}", Filter)

                    'Obtiene los datos que coincidan con el filtro asignado.
                    Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, m_ConnectionString)
                    ' No matching rows leaves RetVal as Nothing, not an empty list; a Nothing
                    ' argument is only logged and also returns Nothing.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim list As New List(Of EntityObjects.CLS_OptionTypeInfo)
                        For Each Row As DataRow In dt.Rows
                            list.Add(GetEntityObject(Row))
                        Next
                        RetVal = list
                    End If
                Else
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto EXEC02")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_EXE02.FindBy: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            'Salida
            Return RetVal
        End Function

        ''' <summary>
        ''' Builds one "field = 'value'" condition, prefixed with " and " when ActualFilter already
        ''' holds text; every value is escaped and quoted, so an id of 5 becomes "id = '5'".
        ''' </summary>
        Private Function BuildFilterPart(ByVal ActualFilter As String, ByVal FieldName As String, ByVal FieldValue As String) As String
            Dim retVal As New Text.StringBuilder
            If Not String.IsNullOrEmpty(ActualFilter) Then
                retVal.Append(" and ")
            End If
            retVal.Append(String.Format("{0} = '{1}'", FieldName, Funciones.sqlEscape(FieldValue)))
            Return retVal.ToString
        End Function

    End Class

End Namespace
