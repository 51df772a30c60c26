' Stores and looks up user configuration records in the eBook book named by BookName, each
' identified by a numeric num_doc and holding ten text columns such as login, e-mail, level and
' supervisor code. Insert and Update pack an entity into CLS_FieldValues lists for the shared
' Functions book helpers. Every read first resolves the book's header table through CLS_MAESTRA
' and then queries it with SqlHelper. All reads turn rows into entities through the DataRow
' overload of GetTabPassInfo, so each query feeding it must return the eleven columns that
' overload reads. The connection string comes from the global configuration at construction and
' can be reset through ConnectionString.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.Funciones


Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_TabPassBook
        ''' <summary>
        ''' Book identifier used both by the insert and update helpers and to resolve the header
        ''' table through CLS_MAESTRA.
        ''' </summary>
        Public Const BookName As String = "TabPass_Sistema"
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

#Region "Functions"

        Public Sub New()
            ' Starting from an empty string means ConnectionString is never Nothing after
            ' construction, even when no global configuration is loaded.
            m_ConnectionString = ""
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Agrega una nueva configuración de usuario al libro de eBook TabPass_Sistema
        ''' </summary>
        ''' <param name="TabPassInfo"></param>
        ''' <returns>Numero consecutivo del libro</returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal TabPassInfo As CLS_TabPassInfo) As Integer
            Try
                ' The null check sits inside the Try, so its message also reaches the caller
                ' wrapped in the error text built below.
                If TabPassInfo Is Nothing Then Throw New Exception("No recibí un objeto entidad con la configuracion del usuario.")
                Dim fieldValues As New List(Of CLS_FieldValues)
                With TabPassInfo
                    ' tabpass_id is the only field typed as Clave and the other nine are sent as
                    ' Texto; num_doc is not sent, so the new key comes from InsertinBook.
                    fieldValues.Add(New CLS_FieldValues("tabpass_id", .TabPass_Id, ModEnums.FieldType.Clave))
                    fieldValues.Add(New CLS_FieldValues("inicpw", .InicPw, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("nombrepw", .NombrePw, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("puesto", .Puesto, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("nivel", .Nivel, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("email", .Email, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("codigo", .Codigo, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("idjefe", .IdJefe, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("usar_email", .Usar_Email, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("Login", .Login, ModEnums.FieldType.Texto))
                End With
                Return Functions.InsertinBook(BookName, fieldValues, Nothing, ConnectionString)
            Catch ex As Exception
                ' The wrapper keeps the failing exception's message and, through TargetSite, the
                ' name of the method where it was raised.
                Throw New Exception(String.Format("Error en la función CLS_TabPassBook.insert({0}): {1}", ex.TargetSite.Name, ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Actualiza una configuración de usuario al libro de eBook TabPass_Sistema
        ''' </summary>
        ''' <param name="TabPassInfo"></param>
        ''' <remarks></remarks>
        Public Function Update(ByVal TabPassInfo As CLS_TabPassInfo) As Integer
            Try
                If TabPassInfo Is Nothing Then Throw New Exception("No recibí un objeto entidad con la configuracion del usuario.")
                Dim fieldValues As New List(Of CLS_FieldValues)
                With TabPassInfo
                    ' Uses the same ten columns as Insert plus num_doc, and also passes Id as the
                    ' key to UpdateinBook, so Id must refer to an existing record.
                    fieldValues.Add(New CLS_FieldValues("num_doc", .Id, ModEnums.FieldType.Numero))
                    fieldValues.Add(New CLS_FieldValues("tabpass_id", .TabPass_Id, ModEnums.FieldType.Clave))
                    fieldValues.Add(New CLS_FieldValues("inicpw", .InicPw, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("nombrepw", .NombrePw, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("puesto", .Puesto, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("nivel", .Nivel, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("email", .Email, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("codigo", .Codigo, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("idjefe", .IdJefe, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("usar_email", .Usar_Email, ModEnums.FieldType.Texto))
                    fieldValues.Add(New CLS_FieldValues("Login", .Login, ModEnums.FieldType.Texto))
                    Return Functions.UpdateinBook(BookName, fieldValues, Nothing, .Id, ConnectionString)
                End With
            Catch ex As Exception
                Throw New Exception(String.Format("Error en la función CLS_TabPassBook.Update({0}): {1}", ex.TargetSite.Name, ex.Message))
            End Try
        End Function

        Public Function GetTabPassInfo(ByVal Id As Integer) As CLS_TabPassInfo
            Dim resp As CLS_TabPassInfo = Nothing
            Dim _maestra As CLS_MAESTRA
            Dim _tableName As String
            Dim sqlstr As String
            Dim dt As DataTable
            Try
                _maestra = New CLS_MAESTRA
                _maestra.ConnectionString = Me.ConnectionString
                _tableName = _maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(_tableName) Then
                    ' Selects exactly the eleven columns that the DataRow overload reads, so a
                    ' column added to the entity must be added here too; when no row matches, the
                    ' method returns Nothing.
                    sqlstr = String.Format("select num_doc, tabpass_id, inicpw, login, nombrepw, puesto, nivel, email, codigo, idjefe, usar_email from {0} where num_doc = {1};", _tableName, Id)
                    dt = SqlHelper.ExecuteDatatable(sqlstr, Me.ConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        resp = Me.GetTabPassInfo(dt.Rows(0))
                    End If
                Else
                    Throw New Exception("GetConfig: No pude obtener la tabla de encabezado del book TabPass_Sistema")
                End If
            Catch ex As Exception
                ' Every failure, including the missing header table above, is logged to the
                ' console and rethrown.
                Console.WriteLine("CLS_TabPassBook.GetConfig: " & ex.Message)
                Throw ex
            End Try
            Return resp
        End Function

        ''' <summary>
        ''' Llena un objeto CLS_TabPass con la información contenida en un DataRow
        ''' </summary>
        ''' <param name="Row">DataRow con la información del Libro TabPass_Sistema</param>
        Public Function GetTabPassInfo(ByVal Row As DataRow) As CLS_TabPassInfo
            ' A Nothing row is refused up front, before any column is read.
            If Row Is Nothing Then Throw New Exception("No recibí un objeto de datos para poder obtener la información del usuario.")
            Dim resp As New CLS_TabPassInfo
            With resp
                ' A null num_doc leaves Id at the entity default; null text columns become empty
                ' strings through DBNull.ToString, and every value is trimmed of surrounding
                ' spaces.
                If Not IsDBNull(Row("num_doc")) Then .Id = Row("num_doc")
                .TabPass_Id = Row("tabpass_id").ToString.Trim
                .InicPw = Row("inicpw").ToString.Trim
                .NombrePw = Row("nombrepw").ToString.Trim
                .Puesto = Row("puesto").ToString.Trim
                .Nivel = Row("nivel").ToString.Trim
                .Email = Row("email").ToString.Trim
                .Codigo = Row("codigo").ToString.Trim
                .IdJefe = Row("idjefe").ToString.Trim
                .Usar_Email = Row("usar_email").ToString.Trim
                .Login = Row("Login").ToString.Trim
            End With
            Return resp
        End Function

        ''' <summary>
        ''' Busca en el libro TabPass_Sistema
        ''' </summary>
        ''' <param name="User">Objeto CLS_TabPass que con condiciones de búsqueda</param>
        ''' <returns>Lista de definiciones de configuraciones de usuarios en el libro TabPass_Sistema</returns>
        ''' <remarks></remarks>
        Public Function FindBy(ByVal User As CLS_TabPassInfo) As List(Of CLS_TabPassInfo)
            Dim resp As List(Of CLS_TabPassInfo) = Nothing
            Dim sqlStr As String, _mastertableName As String
            Dim dt As DataTable
            Dim _maestra As CLS_MAESTRA
            Try
                ' A Nothing filter is rejected before any database work and reaches the caller
                ' through the log-and-rethrow handler below.
                If User Is Nothing Then Throw New Exception("No estableció un objeto entidad que se utilizará para espeficar el filtro.")
                _maestra = New CLS_MAESTRA
                _maestra.ConnectionString = Me.ConnectionString
                _mastertableName = _maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(_mastertableName) Then
                    If User IsNot Nothing Then
                        Dim _defUser As New CLS_TabPassInfo
                        ' Every query is limited to num_doc above zero; each property that differs
                        ' from a new default entity adds one equality filter, and since the
                        ' comparison ignores case, a value that differs from the default only in
                        ' letter case adds none.
                        Dim conditions As String = "(num_doc > 0) "
                        With User
                            ' Text values go through sqlEscape before being quoted; for example,
                            ' with only Codigo set to A1 and Email to a@b, the statement becomes
                            ' select * from T where (num_doc > 0)  and codigo = 'A1' and email =
                            ' 'a@b'.
                            If String.Compare(.Codigo, _defUser.Codigo, True) <> 0 Then
                                conditions &= String.Format(" and codigo = '{0}'", sqlEscape(.Codigo))
                            End If
                            If String.Compare(.Email, _defUser.Email, True) <> 0 Then
                                conditions &= String.Format(" and email = '{0}'", sqlEscape(.Email))
                            End If
                            ' Id is the only numeric filter and is appended as a bare number
                            ' without quotes.
                            If .Id <> _defUser.Id Then
                                conditions &= " and num_doc = " & .Id
                            End If
                            If String.Compare(.IdJefe, _defUser.IdJefe, True) <> 0 Then
                                conditions &= String.Format(" and idjefe = '{0}'", sqlEscape(.IdJefe))
                            End If
                            If String.Compare(.InicPw, _defUser.InicPw, True) <> 0 Then
                                conditions &= String.Format(" and inicpw = '{0}'", sqlEscape(.InicPw))
                            End If
                            If String.Compare(.Nivel, _defUser.Nivel, True) <> 0 Then
                                conditions &= String.Format(" and nivel = '{0}'", sqlEscape(.Nivel))
                            End If
                            If String.Compare(.NombrePw, _defUser.NombrePw, True) <> 0 Then
                                conditions &= String.Format(" and nombrepw = '{0}'", sqlEscape(.NombrePw))
                            End If
                            If String.Compare(.Puesto, _defUser.Puesto, True) <> 0 Then
                                conditions &= String.Format(" and puesto = '{0}'", sqlEscape(.Puesto))
                            End If
                            If String.Compare(.TabPass_Id, _defUser.TabPass_Id, True) <> 0 Then
                                conditions &= String.Format(" and tabpass_id = '{0}'", sqlEscape(.TabPass_Id))
                            End If
                            If String.Compare(.Usar_Email, _defUser.Usar_Email, True) <> 0 Then
                                conditions &= String.Format(" and usar_email = '{0}'", sqlEscape(.Usar_Email))
                            End If
                            If String.Compare(.Login, _defUser.Login, True) <> 0 Then
                                ' The Login column name is written inside square brackets, unlike
                                ' the other column names.
                                conditions &= String.Format(" and [{0}] = '{1}'", "Login", sqlEscape(.Login))
                            End If
                        End With
                        conditions = String.Format(" where {0}", conditions)
                        sqlStr = String.Format("select * from {0}{1}", _mastertableName, conditions)
                        dt = SqlHelper.ExecuteDatatable(sqlStr, ConnectionString)
                        ' When no row matches, resp stays Nothing, so callers of this FindBy must
                        ' test for Nothing rather than for an empty list.
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim Users As New List(Of CLS_TabPassInfo)
                            For Each r As DataRow In dt.Rows
                                ' Rows whose num_doc is null are skipped rather than mapped.
                                If Not IsDBNull(r("num_doc")) Then
                                    Users.Add(Me.GetTabPassInfo(r))
                                End If
                            Next
                            resp = Users
                        End If
                    Else
                        Throw New Exception("El objeto que se recibió no contiene referencia a objeto TabPass_Sistema")
                    End If
                Else
                    Throw New Exception("FindBy: No encontré la tabla de encabezado del book TabPass_Sistema")
                End If
            Catch ex As Exception
                ' ex.TargetSite.Name gives the method where the exception was raised, which can be
                ' a helper called from here rather than FindBy itself.
                Console.WriteLine(String.Format("Error en la función CLS_TabPassBook.FindBy({0}): {1}", ex.TargetSite.Name, ex.Message))
                Throw ex
            End Try
            Return resp
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Dim resp As DataTable = Nothing
            Try
                Dim _maestra = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim _tableName = _maestra.GetHeaderTableName(BookName)
                ' If the header table name cannot be found, the method returns Nothing instead of
                ' throwing.
                If Not String.IsNullOrEmpty(_tableName) Then
                    Dim sql = New Text.StringBuilder
                    ' Returns tabpass_id, inicpw, Login and nombrepw for records with num_doc
                    ' above zero, ordered by nombrepw.
                    sql.Append(String.Format("select {0}, {1}, {2}, {3} ", "tabpass_id", "inicpw", "Login", "nombrepw"))
                    sql.Append(String.Format("from {0} ", _tableName))
                    sql.Append(String.Format("where num_doc > 0 order by {0}", "nombrepw"))
                    resp = SqlHelper.ExecuteDatatable(sql.ToString, Me.ConnectionString)
                End If
            Catch ex As Exception
                Dim msg = String.Format("CLS_TabPassBook.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(msg)
                ' Only the class-prefixed message survives; the caught exception object is not
                ' carried into the new one.
                Throw New Exception(msg)
            End Try
            Return resp
        End Function

#End Region

    End Class

End Namespace
