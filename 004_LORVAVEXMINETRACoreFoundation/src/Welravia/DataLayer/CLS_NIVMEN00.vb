' Reads and writes the menu entries kept in dbNivMen00, which form a tree through idpadre00, and
' converts rows to and from CLS_MenuInfo objects. Each operation builds SQL text and runs it
' through helper classes against the connection string stored in the instance, which one of the
' two constructors sets. GetInsertScript supplies the insert batch for both Insert and
' CreateMenuItem. CreateMenuItem also computes the next claves00 key under a parent, grants the
' new entry to level-1 users and can add a dbDBFILE01 row, running its SQL on one connection and
' transaction. Delete walks the tree recursively, while DeleteSatelliteMenu and RemoveMissingItem
' delete rows in bulk by program code or by a list of ids to keep.
Namespace Welravia.DataLayer
''' <summary>
''' Holds no state besides the connection string, so one instance can serve any number of calls
''' against the same database.
''' </summary>
Public Class CLS_NIVMEN00

#Region " Propiedades "
    ''' <summary>
    ''' Most methods read the backing field directly, and the later ones read this property, but
    ''' both hold the same value. Setting it after construction redirects every later call.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property
#End Region

#Region " Inicialización "
    ''' <summary>
    ''' Leaves the connection string as Nothing when the global config is absent, so the caller must
    ''' set ConnectionString before any data call.
    ''' </summary>
    Sub New()
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
            m_ConnectionString = PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString
        End If
    End Sub

    Sub New(ConnectionString As String)
        m_ConnectionString = ConnectionString
    End Sub
#End Region

#Region " Cadenas de transacciones "

    Public Function GetInsertScript(Menu As EntityObjects.CLS_MenuInfo) As String
        If Menu IsNot Nothing Then
            With Menu
                Return "insert into dbNivMen00 (idpadre00, claves00, opcion00, descri00, activa00," &
                            " sistem00, permit00, acceso00, programcode00) values (" &
                            .ParentId & ", '" & PROCNASA.Funciones.sqlEscape(.Code) & "', '" &
                            PROCNASA.Funciones.sqlEscape(.OptionName) & "', '" & PROCNASA.Funciones.sqlEscape(.Description) &
                            "', " & IIf(.IsActive = True, 1, 0) & ", " & .SystemId & ", " &
                            .Permit & ", " & IIf(.IsShortcut = True, 1, 0) &
                            ", '" & PROCNASA.Funciones.sqlEscape(.ProgramCode) &
                            "'); select @@identity as Id;"
            End With
        Else
            Throw New Exception("No recibí los parámetros necesarios para realizar esta operación.")
        End If
    End Function


#End Region

    ''' <summary>
    ''' Backing field for ConnectionString.
    ''' </summary>
    Dim m_ConnectionString As String

#Region " Métodos "

#Region " Insert "

    Public Function Insert(Menu As EntityObjects.CLS_MenuInfo) As Integer
        Try
            Dim SqlScript As String = GetInsertScript(Menu)
            Dim MenuId As Integer = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(SqlScript, m_ConnectionString)

            Return MenuId
        Catch ex As Exception
            Dim result As String = String.Format("CLS_NIVMEN00.Insert: {0}", ex.Message)

            Console.WriteLine(result)
            Throw New Exception(result)
        End Try
    End Function

#End Region

#Region " Update "

    Public Function Update(Menu As EntityObjects.CLS_MenuInfo) As Integer
        Try
            If Menu IsNot Nothing Then
                With Menu
                    Dim SqlScript As String

                    SqlScript = String.Format("update dbNivMen00 set idpadre00 = {0}, claves00 = '{1}', " &
                                                "opcion00 = '{2}', descri00 = '{3}', Activa00 = {4}, sistem00 = {5}, " &
                                                "permit00 = {6}, acceso00 = {7}, programcode00 = '{8}' " &
                                                "where id = {9}; select @@rowcount as Modificados;",
                                                .ParentId,
                                                PROCNASA.Funciones.sqlEscape(.Code),
                                                PROCNASA.Funciones.sqlEscape(.OptionName),
                                                PROCNASA.Funciones.sqlEscape(.Description),
                                                IIf(.IsActive = True, 1, 0),
                                                .SystemId,
                                                .Permit,
                                                IIf(.IsShortcut = True, 1, 0),
                                                PROCNASA.Funciones.sqlEscape(.ProgramCode),
                                                .Id)
                    Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(SqlScript, m_ConnectionString)
                End With
            Else
                Throw New Exception("No recibí los parámetros necesarios para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.Insert: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#Region " Delete "

    ''' <summary>
    ''' Rejects Nothing and ids of zero or less, then delegates to the integer overload. Both
    ''' overloads wrap errors, so a failure from the inner call arrives as "CLS_NIVMEN00.Delete:
    ''' CLS_NIVMEN00.Delete: ...".
    ''' </summary>
    Public Function Delete(Menu As EntityObjects.CLS_MenuInfo) As Integer
        Try
            If Menu IsNot Nothing AndAlso Menu.Id > 0 Then
                Return Delete(Menu.Id)
            Else
                Throw New Exception("No recibí los parámetros necesarios para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.Delete: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Deletes a subtree bottom-up by first recursing into every row whose IDPADRE00 is MenuId and
    ''' then deleting MenuId itself. The dbDBFILE01 and dbRibbonConfiguration rows are removed only
    ''' for entries that have no children. For entry 1 with children 2 and 3, calls 2 and 3 each
    ''' clear their file and ribbon rows and delete themselves, and then row 1 is deleted without a
    ''' file or ribbon cleanup. Each statement runs separately, so a failure partway keeps the
    ''' deletions already done.
    ''' </summary>
    Public Function Delete(MenuId As Integer) As Integer
        Try
            Dim dtb As DataTable
            Dim SqlScript As String

            SqlScript = String.Format("SELECT ID FROM dbNIVMEN00 WHERE IDPADRE00={0};", MenuId.ToString)
            dtb = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(SqlScript, m_ConnectionString)

            ' When the child query returns no table, nothing at all is deleted for this id.
            If dtb IsNot Nothing Then
                If dtb.Rows.Count > 0 Then
                    For Each row As DataRow In dtb.Rows
                        ' Each child's own descendants are removed inside this call before the
                        ' child row goes.
                        Delete(row.Item("ID"))
                    Next
                Else
                    SqlScript = String.Format("DELETE FROM dbDBFILE01 WHERE IDPADRE01={0};", MenuId.ToString)
                    PROCNASA.DataAccess.SQLHelper.ExecuteNonQuery(SqlScript, m_ConnectionString)

                    SqlScript = String.Format("DELETE FROM [dbRibbonConfiguration] WHERE MenuOptionId={0};",
                                              MenuId.ToString)
                    PROCNASA.DataAccess.SQLHelper.ExecuteNonQuery(SqlScript, m_ConnectionString)
                End If

                ' Runs in both branches and only after the children are gone, so no child row
                ' still points at this id when it is deleted.
                SqlScript = String.Format("DELETE FROM dbNIVMEN00 WHERE ID={0};", MenuId)
                PROCNASA.DataAccess.SQLHelper.ExecuteNonQuery(SqlScript, m_ConnectionString)
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.Delete: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
#End Region

#Region " GetEntityObject "

    ''' <summary>
    ''' Loads the first row with this id. When no row matches, it returns a new, empty CLS_MenuInfo
    ''' instead of Nothing, so callers always get an object.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As EntityObjects.CLS_MenuInfo
        Try
            Dim MenuInfo As EntityObjects.CLS_MenuInfo = Nothing
            Dim menu_sql As String
            Dim dtb As DataTable

            menu_sql = "select * from dbNivMen00 where id = " & Id
            dtb = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(menu_sql, m_ConnectionString)
            If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                MenuInfo = GetEntityObject(dtb.Rows(0))
            Else
                MenuInfo = New EntityObjects.CLS_MenuInfo
            End If

            Return MenuInfo
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.GetEntityObject: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Looks up an existing entry by option name, program code, active flag and parent, and returns
    ''' its id or 0 when none matches. The Boolean is written as True or False inside quotes, so the
    ''' match depends on the database converting that text to the column's type. Unlike the other
    ''' overloads, its error message has no class prefix and nothing is written to the console.
    ''' </summary>
    Public Function GetEntityObject(MenuInfo As EntityObjects.CLS_MenuInfo) As Integer
        Try
            Dim sqlCommand As Text.StringBuilder = New Text.StringBuilder()

            sqlCommand.AppendLine(String.Format("SELECT * FROM DBNIVMEN00 WHERE "))
            sqlCommand.AppendLine(String.Format("{0}='{1}' ", "Opcion00", Replace(MenuInfo.OptionName, "'", "''")))
            sqlCommand.AppendLine(String.Format("AND {0}='{1}' ", "ProgramCode00", Replace(MenuInfo.ProgramCode, "'", "''")))
            sqlCommand.AppendLine(String.Format("AND {0}='{1}' ", "Activa00", MenuInfo.IsActive))
            sqlCommand.AppendLine(String.Format("AND {0}={1}", "IdPadre00", MenuInfo.ParentId))

            Dim dataTable As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sqlCommand.ToString(), m_ConnectionString)

            If dataTable IsNot Nothing AndAlso dataTable.Rows.Count > 0 Then
                Return GetEntityObject(dataTable.Rows(0)).Id
            End If

            Return 0

        Catch ex As Exception
            Throw New Exception(String.Format("GetEntityObject: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Every column read here must be present in the row, so it accepts select * rows. Rows from
    ''' GetSimpleMenuTable lack sistem00, permit00, acceso00 and ProgramCode00 and would fail on the
    ''' first missing column. Null numeric and flag columns are skipped, leaving the entity's own
    ''' defaults. The text columns use ToString.Trim, so DBNull becomes an empty string.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As EntityObjects.CLS_MenuInfo
        Try
            If Row IsNot Nothing Then
                Dim result As New EntityObjects.CLS_MenuInfo

                With result
                    If Not IsDBNull(Row("id")) Then
                        .Id = Row("id")
                    End If

                    If Not IsDBNull(Row("idpadre00")) Then
                        .ParentId = Row("idpadre00")
                    End If

                    .Code = Row("claves00").ToString.Trim
                    .OptionName = Row("opcion00").ToString.Trim
                    .Description = Row("descri00").ToString.Trim

                    If Not IsDBNull(Row("activa00")) Then
                        .IsActive = Row("activa00")
                    End If

                    If Not IsDBNull(Row("sistem00")) Then
                        .SystemId = Row("sistem00")
                    End If

                    If Not IsDBNull(Row("permit00")) Then
                        .Permit = Row("permit00")
                    End If

                    If Not IsDBNull(Row("acceso00")) Then
                        .IsShortcut = Row("acceso00")
                    End If

                    .ProgramCode = Row("ProgramCode00").ToString.Trim
                End With

                Return result
            Else
                Throw New Exception("No recibí los parámetros necesarios para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.GetEntityObject: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#Region " FindBy "
    ''' <summary>
    ''' Builds a query by example: each property is compared with a freshly constructed
    ''' CLS_MenuInfo, and only the properties that differ become conditions joined with " and ".
    ''' Code, Description and OptionName are compared trimmed and case-insensitive, so they must not
    ''' be Nothing on either object. With only ParentId 5 set, the command is "select * from
    ''' dbNivMen00  where idpadre00 = '5' order by claves00;". With nothing set, the whole table
    ''' comes back. Numbers are quoted and rely on SQL Server's implicit conversion. No matches
    ''' returns Nothing, not an empty list.
    ''' </summary>
    Function FindBy(Menu As EntityObjects.CLS_MenuInfo) As List(Of EntityObjects.CLS_MenuInfo)
        Dim listaFinal As List(Of EntityObjects.CLS_MenuInfo) = Nothing

        Try
            If Menu IsNot Nothing Then
                Dim MenuDefault As New EntityObjects.CLS_MenuInfo
                Dim strParams As New Text.StringBuilder
                Dim sqlCmd As String
                Dim dtb As DataTable

                With Menu
                    If .Code.Trim.ToUpper <> MenuDefault.Code.Trim.ToUpper Then
                        ' Adds the separator only when a condition has already been written, so
                        ' the first condition has no leading " and ".
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("claves00 = '{0}'", PROCNASA.Funciones.sqlEscape(.Code)))
                    End If

                    If .Description.Trim.ToUpper <> MenuDefault.Description.Trim.ToUpper Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("descri00 = '{0}'", PROCNASA.Funciones.sqlEscape(.Description)))
                    End If

                    If .Id <> MenuDefault.Id Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("id = '{0}'", .Id))
                    End If

                    If .ParentId <> MenuDefault.ParentId Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("idpadre00 = '{0}'", .ParentId))
                    End If

                    If .OptionName.Trim.ToUpper <> MenuDefault.OptionName.Trim.ToUpper Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("opcion00 = '{0}'", PROCNASA.Funciones.sqlEscape(.OptionName)))
                    End If

                    If .Permit <> MenuDefault.Permit Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("permit00 = '{0}'", .Permit))
                    End If

                    If .ProgramCode <> MenuDefault.ProgramCode Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("ProgramCode00 = '{0}'", Replace(.ProgramCode, "'", "''")))
                    End If


                    If .ProgramCode <> MenuDefault.ProgramCode Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("ProgramCode00 = '{0}'", Replace(.ProgramCode, "'", "''")))
                    End If

                    If .SystemId <> MenuDefault.SystemId Then
                        If Not String.IsNullOrEmpty(strParams.ToString.Trim) Then
                            strParams.Append(" and ")
                        End If
                        strParams.Append(String.Format("sistem00 = '{0}'", .SystemId))
                    End If


                    ' The where keyword is added only when at least one condition exists.
                    If strParams.ToString.Trim <> String.Empty Then
                        strParams = New Text.StringBuilder(String.Format(" where {0}", strParams.ToString))
                    End If

                    sqlCmd = String.Format("select * from dbNivMen00 {0} order by claves00;", strParams.ToString)
                    dtb = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlCmd, m_ConnectionString)

                    If dtb IsNot Nothing AndAlso dtb.Rows.Count > 0 Then
                        Dim Lista As New List(Of EntityObjects.CLS_MenuInfo)
                        For Each row As DataRow In dtb.Rows
                            Lista.Add(GetEntityObject(row))
                        Next

                        listaFinal = Lista
                    End If
                End With
            Else
                ' A Nothing argument is only logged, and the method then returns Nothing instead
                ' of throwing.
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto NIVMEN00")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.FindBy: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return listaFinal
    End Function

    ''' <summary>
    ''' Returns the id of the new or already existing entry. It returns 0 when MenuConfig is Nothing
    ''' or when any step fails, because MenuId is reset to Nothing and converts to 0. Failures are
    ''' written to the event log instead of being thrown. The method changes its arguments:
    ''' MenuConfig.Code receives the computed key, and OptionConfig.MenuId receives the id.
    ''' </summary>
    Public Function CreateMenuItem(MenuConfig As EntityObjects.CLS_MenuInfo, OptionConfig As EntityObjects.CLS_MenuOptionInfo) As Integer
        Try
            If MenuConfig IsNot Nothing Then
                Dim MenuId As Object = Nothing
                Dim sqlCmd As SqlClient.SqlConnection
                Dim trans As SqlClient.SqlTransaction
                Dim IgnoreCommit As Boolean

                ' With shared CHKConnections present, the connection and transaction come from the
                ' helper, and the Finally block below neither commits nor closes them. Otherwise
                ' the method opens and owns its own connection and ReadCommitted transaction.
                If PROCNASA.DataAccess.SqlHelper.CHKConnections IsNot Nothing Then
                    Dim tmpConnection As Tuple(Of SqlClient.SqlConnection, SqlClient.SqlTransaction)
                    tmpConnection = PROCNASA.DataAccess.SqlHelper.GetCHKConnections(m_ConnectionString)
                    sqlCmd = tmpConnection.Item1
                    trans = tmpConnection.Item2
                Else
                    sqlCmd = New SqlClient.SqlConnection(m_ConnectionString)
                    sqlCmd.Open()
                    trans = sqlCmd.BeginTransaction(IsolationLevel.ReadCommitted)
                End If

                Try
                    Dim sql As String
                    Dim MaxKey As Object
                    Dim sqlBuilder As Text.StringBuilder

                    'BUSCA AL ULTIMO ELEMENTO
                    sql = String.Format("select top 1 claves00 from dbnivmen00 where idpadre00 = '{0}' order by claves00 desc;", MenuConfig.ParentId)
                    ' Takes the highest sibling key in descending text order, read inside the same
                    ' transaction as the insert that follows.
                    MaxKey = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, sqlCmd, trans)

                    If MaxKey IsNot Nothing AndAlso Not IsDBNull(MaxKey) AndAlso CStr(MaxKey).Length > 0 Then
                        Dim arr = CStr(MaxKey).ToCharArray()

                        ' Replaces the last character with the next character code: "BA" becomes
                        ' "BB", and "AZ" becomes "A[".
                        arr.SetValue(Chr(Asc(CStr(MaxKey)(CStr(MaxKey).Length - 1)) + 1), arr.Length - 1)
                        Dim MaxKey2 = New String(arr)
                        MaxKey = MaxKey2
                    Else
                        ' With no siblings, a top-level entry (ParentId 0) starts at "A", and a
                        ' child takes its parent's key plus "A", so parent "B" gives "BA". If the
                        ' parent has no key, MaxKey keeps whatever the sibling query returned.
                        If MenuConfig.ParentId = 0 Then
                            MaxKey = "A"
                        Else
                            sql = String.Format("select claves00 from dbnivmen00 where id = {0}", MenuConfig.ParentId)
                            Dim KeyCodeParent As Object = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, sqlCmd, trans)
                            If KeyCodeParent IsNot Nothing AndAlso Not IsDBNull(KeyCodeParent) AndAlso CStr(KeyCodeParent).Length > 0 Then
                                MaxKey = String.Format("{0}A", KeyCodeParent)
                            End If
                        End If

                    End If

                    ' Assigned before GetInsertScript is called, so the insert writes the computed
                    ' key.
                    MenuConfig.Code = MaxKey

                    sqlBuilder = New Text.StringBuilder()
                    ' The batch inserts only when no sibling already has the same option name;
                    ' otherwise it selects the existing id. Either branch returns one scalar. When
                    ' the entry already exists, the stored row keeps its old key even though
                    ' MenuConfig.Code was changed.
                    sqlBuilder.AppendLine(String.Format("if (not exists(select id from dbNIVMEN00 where (idpadre00='{0}' and opcion00 = '{1}'))) ", MenuConfig.ParentId, Replace(MenuConfig.OptionName, "'", "''")))
                    sqlBuilder.AppendLine("begin")
                    sqlBuilder.AppendLine(GetInsertScript(MenuConfig))
                    sqlBuilder.AppendLine("end")
                    sqlBuilder.AppendLine("else")
                    sqlBuilder.AppendLine(String.Format("select top 1 id from dbnivmen00 where idpadre00='{0}' and opcion00 = '{1}'", MenuConfig.ParentId, Replace(MenuConfig.OptionName, "'", "''")))

                    MenuId = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sqlBuilder.ToString, sqlCmd, trans)

                    ' The grants and the file row are added only when a numeric id came back,
                    ' whether new or existing.
                    If MenuId IsNot Nothing AndAlso Not IsDBNull(MenuId) AndAlso IsNumeric(MenuId) Then
                        'SE CREO AL UN ELEMENTO
                        'SE CREA UNA INSTANCIA DE USUARIOS
                        Dim UserDataService As New ABCP.DataLayer.CLS_User
                        ' Level-1 users are loaded through CLS_User.FindBy, and each one whose
                        ' initials have no dbPERMITMENU row for this item receives one with
                        ' permiso 1. Running the method again therefore adds no duplicate grants.
                        Dim ListUserEntities As List(Of ABCP.EntityObjects.CLS_UserInfo)

                        'SE CARGAN TODAS LAS ENTIDADES CON NIVEL 1 (USUARIOS GENERALES)
                        ListUserEntities = UserDataService.FindBy(New ABCP.EntityObjects.CLS_UserInfo With {.Level = 1})

                        If ListUserEntities IsNot Nothing AndAlso ListUserEntities.Count > 0 Then
                            'SE CREA LA TABLA DE DERECHOS PARA USUARIOS
                            For Each UserEntity In ListUserEntities
                                sqlBuilder = New Text.StringBuilder()
                                sqlBuilder.AppendLine(String.Format("if (not exists(select ID from dbPERMITMENU where (inicpw='{0}') and (id_item={1})))",
                                                             Replace(UserEntity.Initials, "'", "''"), MenuId.ToString))

                                sqlBuilder.AppendLine("   insert into dbPERMITMENU(INICPW,ID_ITEM,permiso) ")
                                sqlBuilder.AppendLine(String.Format("   values('{0}',{1},1) ", Replace(UserEntity.Initials, "'", "''"), MenuId.ToString))
                                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sqlBuilder.ToString, sqlCmd, trans, 0)
                            Next
                        End If

                        ' The dbDBFILE01 row is written only for active entries that come with an
                        ' OptionConfig, and it is skipped when a row for this id already exists.
                        If MenuConfig.IsActive AndAlso OptionConfig IsNot Nothing Then
                            'SI SE TIENE UNA OPCION DEFINIDA PUEDE AGREGARSE EL MENU
                            Dim Options As New CLS_FILE01

                            ' Set before GetInsertString builds its SQL, so the file row refers to
                            ' the new or existing menu id.
                            OptionConfig.MenuId = MenuId

                            sqlBuilder = New Text.StringBuilder()
                            sqlBuilder.AppendLine(String.Format("if (not exists(select idpadre01 from dbDBFILE01 where (idpadre01={0}))) ", MenuId.ToString))
                            sqlBuilder.AppendLine("begin")
                            sqlBuilder.AppendLine(Options.GetInsertString(OptionConfig))
                            sqlBuilder.AppendLine("end")

                            Dim executed As Object

                            ' Binary values travel as command parameters instead of being
                            ' concatenated into the text, and each one is bound only when it is
                            ' not Nothing.
                            Using comm As New SqlClient.SqlCommand(sqlBuilder.ToString, sqlCmd, trans)
                                If OptionConfig.Icon IsNot Nothing Then
                                    comm.Parameters.AddWithValue("@Icon", OptionConfig.Icon)
                                End If

                                If OptionConfig.FileData IsNot Nothing Then
                                    comm.Parameters.AddWithValue("@FileData", OptionConfig.FileData)
                                End If

                                executed = comm.ExecuteScalar()
                            End Using

                        End If

                    End If

                Catch ex As Exception
                    ' Forces a rollback for an owned transaction and clears MenuId, so the caller
                    ' receives 0.
                    IgnoreCommit = True
                    MenuId = Nothing
                    PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(ex.Message, "Minetra", EventLogEntryType.Error, "Application")
                Finally
                    ' Commits only for a transaction this method opened, only when a numeric id of
                    ' zero or more exists and no exception occurred, and rolls back otherwise. The
                    ' inner Finally closes the connection even when the commit or rollback throws.
                    If PROCNASA.DataAccess.SqlHelper.CHKConnections Is Nothing Then
                        Try
                            If MenuId IsNot Nothing AndAlso Not IsDBNull(MenuId) AndAlso IsNumeric(MenuId) AndAlso MenuId >= 0 AndAlso IgnoreCommit = False Then
                                trans.Commit()
                            Else
                                trans.Rollback()
                            End If
                        Finally
                            If sqlCmd IsNot Nothing Then
                                sqlCmd.Close()
                            End If
                        End Try
                    End If
                End Try

                ' The Object result is converted to the Integer return type, and Nothing becomes
                ' 0.
                Return MenuId

            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.CreateMenuItem: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Returns only six columns, so these rows cannot be passed to GetEntityObject(Row). Sorting by
    ''' Claves00 lists each child right after its parent, because child keys extend the parent key:
    ''' "B", "BA", "BAA", "BB".
    ''' </summary>
    Public Function GetSimpleMenuTable() As DataTable
        Try
            Dim sql As New Text.StringBuilder
            Dim dtb As DataTable

            sql.Append(String.Format("select {0}, {1}, {2}, ", "Id", "IdPadre00", "Claves00"))
            sql.Append(String.Format("{0}, {1}, {2} ", "Opcion00", "Descri00", "Activa00"))
            sql.Append("from dbnivmen00 ")
            sql.Append(String.Format("order by {0}", "Claves00"))

            dtb = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql.ToString, m_ConnectionString, 99)

            Return dtb
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_NIVMEN00.GetSimpleMenuTable: {0}", ex.Message)

            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' The left join keeps entries that have no dbDBFILE01 row, which get a null UrlDocumentation
    ''' and HasDocumentation 0. An entry with several file rows appears once per row. There is no
    ''' Try block here, so errors reach the caller unwrapped.
    ''' </summary>
    Public Function GetTreeMenuTable() As DataTable
        Dim sql As New Text.StringBuilder

        sql.AppendLine("select Menu.ID, Menu.IDPADRE00 as ParentId, menu.CLAVES00 as KeyCode, Menu.OPCION00 as [Option], Menu.DESCRI00 as [Description], convert(int, Menu.Activa00) as [IsActive], File01.UrlDocumentation, case when LEN(isnull(File01.UrlDocumentation, '')) > 0 then convert(bit, 1) else convert(bit, 0) end as HasDocumentation ")
        sql.AppendLine("from dbNIVMEN00 Menu")
        sql.AppendLine("left outer join dbDBFILE01 [File01] on (Menu.ID = File01.IDPADRE01) ")
        sql.AppendLine(String.Format("order by Menu.{0}", "Claves00"))

        Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql.ToString, m_ConnectionString)
    End Function

    ''' <summary>
    ''' Runs as one batch, and the statement order matters. The ribbon and file rows for this code
    ''' are deleted first. The update then moves any menu row with this code that is still
    ''' referenced by another ribbon row onto that row's ProgramCode, so the final delete spares it.
    ''' For example, menu row 7 with code 'X' that is used by a ribbon row with code 'Y' becomes 'Y'
    ''' and survives. The method returns True whenever no exception occurs.
    ''' </summary>
    Public Function DeleteSatelliteMenu(ProgramCode As String) As Boolean
        Dim sql As New Text.StringBuilder

        sql.AppendLine(String.Format("delete dbribbonconfiguration where ProgramCode = '{0}' ", Replace(ProgramCode, "'", "''")))
        sql.AppendLine(String.Format("delete dbdbFile01 where {0} = '{1}';", "ProgramCode", Replace(ProgramCode, "'", "''")))
        sql.AppendLine(String.Format("Update dbNIVMEN00 set programcode00=dbribbonconfiguration.programcode from dbNIVMEN00 inner join dbribbonconfiguration on dbNIVMEN00.ID=dbribbonconfiguration.menuoptionId WHERE {0} = '{1}';", "ProgramCode00", Replace(ProgramCode, "'", "''")))
        sql.AppendLine(String.Format("delete dbnivmen00 where {0} = '{1}';", "ProgramCode00", Replace(ProgramCode, "'", "''")))

        PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sql.ToString, m_ConnectionString)

        Return True
    End Function


    ''' <summary>
    ''' Works as an existence check, because the selected value is the id itself: the result equals
    ''' OptionTypeId when that row exists. Otherwise it is whatever the helper returns for no row,
    ''' converted to Integer.
    ''' </summary>
    Function GetIdNIVMEN00(ByVal OptionTypeId As Integer) As Integer

        Dim sql As String

        sql = String.Format("SELECT ID  " &
                            "FROM  dbNivMen00 " &
                            "WHERE ID={0}",
                                                      OptionTypeId)

        Dim result As Object = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql.ToString, m_ConnectionString)

        Return result
    End Function
    ''' <summary>
    ''' Computes the next sibling key with the same rules as CreateMenuItem, but on its own
    ''' connection with no transaction and without inserting anything. For example, siblings "BA"
    ''' and "BB" give "BC", and an empty parent "B" gives "BA".
    ''' </summary>
    Public Function GetOrderMenu(ParentId As Integer) As String
        Try
            Using sqlCon As New SqlClient.SqlConnection(m_ConnectionString)
                sqlCon.Open()

                Dim Query As String = String.Format("select top 1 claves00 from dbnivmen00 where idpadre00 = '{0}' order by claves00 desc;", ParentId)
                Dim MaxKey As Object

                Using comm As New SqlClient.SqlCommand(Query, sqlCon)
                    MaxKey = comm.ExecuteScalar()
                End Using

                If MaxKey IsNot Nothing AndAlso Not IsDBNull(MaxKey) AndAlso CStr(MaxKey).Length > 0 Then
                    Dim arr = CStr(MaxKey).ToCharArray()

                    arr.SetValue(Chr(Asc(CStr(MaxKey)(CStr(MaxKey).Length - 1)) + 1), arr.Length - 1)
                    Dim MaxKey2 = New String(arr)
                    MaxKey = MaxKey2
                Else
                    If ParentId = 0 Then
                        MaxKey = "A"
                    Else
                        Query = String.Format("select claves00 from dbnivmen00 where id = {0}", ParentId)
                        Dim Option1 As Object

                        Using comm As New SqlClient.SqlCommand(Query, sqlCon)
                            Option1 = comm.ExecuteScalar()
                        End Using

                        If Option1 IsNot Nothing AndAlso Not IsDBNull(Option1) AndAlso CStr(Option1).Length > 0 Then
                            MaxKey = String.Format("{0}A", Option1)
                        End If
                    End If
                End If

                sqlCon.Close()
                Return MaxKey
            End Using
        Catch ex As Exception
            Throw New Exception(String.Format("GetOrderMenu: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns a non-empty ProgramCode00 found among the children of ItemId. The group by removes
    ''' duplicates, but with no order by, which code TOP 1 picks among several is not fixed. An
    ''' ItemId of zero or less returns Nothing without querying.
    ''' </summary>
    Public Function FindProgramCodeItem(ItemId As Integer) As String
        Try
            If ItemId > 0 Then
                Dim Query As String = String.Format("SELECT TOP 1 PROGRAMCODE00 FROM dbnivmen00 where IDPADRE00 = {0} and ISNULL(PROGRAMCODE00,'') <> '' group by PROGRAMCODE00", ItemId)
                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, ConnectionString)
            End If

            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("FindProgramCodeItem: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Counts the inactive rows with this program code, but only while at least one active row
    ''' shares the code; otherwise the count is 0. For example, two inactive rows and one active row
    ''' give 2, while two inactive rows and no active row give 0. A Nothing or empty code skips the
    ''' query and returns the Integer default, 0.
    ''' </summary>
    Public Function ExistProgramCode(ProgramCode As String) As Integer
        Try
            If Not String.IsNullOrEmpty(ProgramCode) Then
                Dim Query As String = String.Format("SELECT COUNT(*) FROM dbnivmen00 MENU where ISNULL(MENU.PROGRAMCODE00,'') = '{0}' AND ACTIVA00 = 0 and (SELECT COUNT(*) FROM dbnivmen00 WHERE ISNULL(PROGRAMCODE00,'') = '{0}' AND ACTIVA00 = 1) > 0 ", Replace(ProgramCode, "'", "''"))
                Return PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, ConnectionString)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("ExisiProgramCode: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' The list holds the ids to keep, and every other row in the table is deleted: [1, 4, 9] gives
    ''' "DELETE FROM dbNIVMEN00 WHERE ID NOT IN (1,4,9)". A Nothing or empty list deletes nothing.
    ''' The query text is written to DeleteMenu.txt before it runs.
    ''' </summary>
    Public Sub RemoveMissingItem(ListMenu As List(Of Integer))
        Try
            If ListMenu IsNot Nothing AndAlso ListMenu.Count > 0 Then
                Dim StrParents = String.Join(",", ListMenu.ToArray)
                Dim Query As String = String.Format("DELETE FROM dbNIVMEN00 WHERE ID NOT IN ({0})", StrParents)
                LORVAVEX.EVRERA.BusinessLayer.CLS_FileAccess.WriteTextFile("DeleteMenu.txt", Query)
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Query, ConnectionString)
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItem: {0}", ex.Message))
        End Try
    End Sub


    ''' <summary>
    ''' Limits the cleanup to rows whose ProgramCode00 matches Parent, treating null and empty as
    ''' '0', so Parent "0" targets rows without a code. The first statement deletes active rows
    ''' outside the keep-list that no dbRibbonConfiguration row references. The second then deletes
    ''' inactive rows outside the list that have no children. Because it runs second, an inactive
    ''' row whose children were all removed by the first statement is also caught, but only one
    ''' level deep.
    ''' </summary>
    Public Sub RemoveMissingItem(Parent As String, ListMenu As List(Of Integer))
        Try
            If ListMenu IsNot Nothing AndAlso ListMenu.Count > 0 Then
                Dim StrParents = String.Join(",", ListMenu.ToArray)
                Dim Query As String

                Query = String.Format("DELETE MENU FROM dbNIVMEN00 AS MENU WHERE (ISNULL(PROGRAMCODE00,'0') = '{0}' OR IIF(PROGRAMCODE00 = '', '0', PROGRAMCODE00 ) = '{0}') AND ACTIVA00 = 1 AND ID NOT IN ({1}) AND (SELECT COUNT(*) FROM dbRibbonConfiguration WHERE MenuOptionId = MENU.ID ) <= 0", Replace(Parent, "'", "''"), StrParents)
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Query, ConnectionString)

                Query = String.Format("DELETE FROM dbNIVMEN00 WHERE ACTIVA00 = 0 AND ID NOT IN({1}) AND (SELECT COUNT(*) FROM dbNIVMEN00 AS GROUPS WHERE GROUPS.IDPADRE00 = dbNIVMEN00.ID) <= 0 AND (ISNULL(PROGRAMCODE00,'0') = '{0}' OR IIF(PROGRAMCODE00 = '', '0', PROGRAMCODE00 ) = '{0}')", Replace(Parent, "'", "''"), StrParents)
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Query, ConnectionString)

            End If
        Catch ex As Exception
            Throw New Exception(String.Format("RemoveMissingItem: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
