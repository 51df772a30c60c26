Imports LORVAVEX.EVRERA.DataAccess

Namespace ABCP.DataLayer

    ''' <summary>
    ''' Reads and writes rows of dbPERMISOS. Each public method catches any exception, writes it to
    ''' the console and throws a new Exception whose message is prefixed with the method name, so
    ''' callers get only the message text, not the original exception type.
    ''' </summary>
    Public Class CLS_Permission
        Private m_ConnectionString As String = ""

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' ConnectionString stays empty when PROCNASA.GLOBAL.CONFIG is Nothing, until it is set
        ''' through the property.
        ''' </summary>
        Sub New()
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
                m_ConnectionString = PROCNASA.GLOBAL.CONFIG.PassConnectionString
            End If
        End Sub

        Sub New(ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Sub

#Region "Métodos personalizados"

        ''' <summary>
        ''' Returns Nothing when Row is Nothing. A null DESPERMIT becomes an empty string, because
        ''' DBNull converts to "". PERMISO and CVESIST are skipped when null, so the new entity
        ''' keeps its own values for them. ID has no DBNull check.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As EntityObjects.CLS_PermissionInfo
            GetEntityObject = Nothing

            Try
                If Row IsNot Nothing Then
                    Dim oPermission As New EntityObjects.CLS_PermissionInfo
                    With oPermission
                        .Description = Row("DESPERMIT").ToString.Trim
                        .Id = Row("ID")
                        If Not IsDBNull(Row("PERMISO")) Then .Index = Row("PERMISO")
                        If Not IsDBNull(Row("CVESIST")) Then .SystemId = Row("CVESIST")
                    End With

                    Return oPermission
                End If

            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene una instancia de la clase <see cref="CLS_PermissionInfo"/> a partir del Id de un permiso.
        ''' </summary>
        ''' <param name="Id">Identificador único del permiso.</param>
        Public Function GetEntityObject(Id As Integer) As EntityObjects.CLS_PermissionInfo
            GetEntityObject = Nothing

            Try
                ' Only the first row is used, and the result is Nothing when no row matches.
                Dim sSql As String = String.Format("select * from dbpermisos where {0} = {1}", "ID", Id)
                Dim oData As DataTable = SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)

                If oData IsNot Nothing AndAlso oData.Rows.Count > 0 Then
                    Return GetEntityObject(oData.Rows(0))
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene una instancia de la clase <see cref="CLS_PermissionInfo"/> con su <paramref name="SystemId"/> e <paramref name="Index"/>.
        ''' </summary>
        ''' <param name="SystemId">Identificador del sistema</param>
        ''' <param name="Index">Índice único del permiso dentro del sistema.</param>
        Public Function GetEntityObject(SystemId As Integer, Index As Integer) As EntityObjects.CLS_PermissionInfo
            GetEntityObject = Nothing

            Try
                ' CVESIST and PERMISO together locate a permission within a system. If several
                ' rows match, only the first is returned.
                Dim sSql As String = String.Format("select * from dbPERMISOS where {0} = {1} and {2} = {3}", "CVESIST", SystemId, "PERMISO", Index)
                Dim oData As DataTable = SqlHelper.ExecuteDatatable(sSql, m_ConnectionString)

                If oData IsNot Nothing AndAlso oData.Rows.Count > 0 Then
                    Return GetEntityObject(oData.Rows(0))
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

#End Region

#Region "Métodos generados"

        ''' <summary>Genera un script para insertar un registro en la tabla dbPERMISOS.</summary>
        Public Function GetInsertScript(PermissionInfo As EntityObjects.CLS_PermissionInfo) As String
            Try
                If PermissionInfo Is Nothing Then Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")

                Dim oBuilder As New Text.StringBuilder
                ' The insert is guarded by the same CVESIST/PERMISO pair, so running the script
                ' again adds no duplicate. When the pair already exists, the script does nothing.
                oBuilder.AppendLine(String.Format("if not exists(select id from dbPERMISOS where {0} = {1} and {2} = {3})", "CVESIST", PermissionInfo.SystemId, "PERMISO", PermissionInfo.Index))
                oBuilder.AppendLine(String.Format("insert into dbPERMISOS ({0}, {1}, {2}) ", "PERMISO", "DESPERMIT", "CVESIST"))
                ' Quotes are doubled to keep the text inside the literal, so user's becomes
                ' 'user''s'. A Nothing description is stored as ''. The trailing "; " lets a
                ' caller append another statement directly.
                oBuilder.Append(String.Format("values ({0}, '{1}', {2}); ", PermissionInfo.Index, If(PermissionInfo.Description, "").Replace("'", "''"), PermissionInfo.SystemId))

                Return oBuilder.ToString
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        Public Function GetUpdateScript(PermissionInfo As EntityObjects.CLS_PermissionInfo) As String
            Try
                If PermissionInfo Is Nothing Then Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")

                Dim oBuilder As New Text.StringBuilder
                ' All three columns are rewritten, and the row is found by ID, which itself never
                ' changes.
                oBuilder.Append(String.Format("update dbPERMISOS set {0} = {1}, ", "PERMISO", PermissionInfo.Index))
                oBuilder.Append(String.Format("{0} = '{1}', ", "DESPERMIT", If(PermissionInfo.Description, "").Replace("'", "''")))
                oBuilder.Append(String.Format("{0} = {1} ", "CVESIST", PermissionInfo.SystemId))
                oBuilder.Append(String.Format("where {0} = {1}; ", "ID", PermissionInfo.Id))

                Return oBuilder.ToString
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.GetUpdateScript: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>Inserta un registro en la tabla dbPERMISOS.</summary>
        ''' <returns>Regresa el último Id generado.</returns>
        Public Function Insert(PermissionInfo As EntityObjects.CLS_PermissionInfo) As Integer
            Try
                If PermissionInfo Is Nothing Then Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")

                ' The identity is read in the same batch, right after the insert script.
                Dim sSql As String = String.Format("{0} {1}", GetInsertScript(PermissionInfo), "select @@Identity;")
                Return SqlHelper.ExecuteScalar(sSql, ConnectionString)
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.Insert: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' There is no Nothing check here. A Nothing argument fails inside GetUpdateScript and
        ''' arrives wrapped twice, as "CLS_Permission.Update: CLS_Permission.GetUpdateScript: ...".
        ''' </summary>
        Public Function Update(PermissionInfo As EntityObjects.CLS_PermissionInfo) As Integer
            Try
                ' Returns the number of affected rows: 1 when the ID exists, 0 when it does not.
                Dim sSql As String = String.Format("{0} {1}", GetUpdateScript(PermissionInfo), "select @@rowcount;")
                Return SqlHelper.ExecuteScalar(sSql, ConnectionString)
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.Update: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function
#End Region

        ''' <summary>
        ''' Crea el registro de un permiso perteneciente al <paramref name="SystemId"/> con el <paramref name="Index"/> de permiso e indicándole una <paramref name="Description"/>.
        ''' </summary>
        ''' <returns>Regresa el Id generado si fue insertado o 0 en otro caso.</returns>
        Public Function CreateSystemPermission(SystemId As Integer, Index As Integer, Description As String, UserDefault As Boolean) As Integer
            ' Returns 0 without touching the database when SystemId <= 0, Index < 0 or Description
            ' is empty.
            CreateSystemPermission = Nothing

            Try
                If SystemId > 0 AndAlso Index >= 0 AndAlso Not String.IsNullOrEmpty(Description) Then
                    Dim oPermissionInfo As New EntityObjects.CLS_PermissionInfo
                    With oPermissionInfo
                        .SystemId = SystemId
                        .Index = Index
                        .Description = Description
                    End With

                    Dim oBuilder As New Text.StringBuilder
                    oBuilder.AppendLine("declare @PermissionId int;")
                    ' This repeats the guard that GetInsertScript emits, so that @PermissionId and
                    ' the default grants are set only inside begin/end, that is, only when the
                    ' permission is new.
                    oBuilder.AppendLine(String.Format("if not exists(select {0} from dbPERMISOS where {1} = {2} and {3} = {4})", "ID", "CVESIST", SystemId, "PERMISO", Index))
                    oBuilder.AppendLine("begin")
                    oBuilder.AppendLine(GetInsertScript(oPermissionInfo))
                    ' Read right after the insert, before the dbtabpermit insert can change
                    ' @@Identity.
                    oBuilder.AppendLine("set @PermissionId = @@Identity;")

                    ' Every row of dbtabpass gets the new permission. The grant is keyed by system
                    ' and index, not by the new Id.
                    If UserDefault Then
                        oBuilder.AppendLine("Insert into dbtabpermit(cveuser, cvesist, permiso)")
                        oBuilder.AppendLine(String.Format("select id, {0}, {1} from dbtabpass", SystemId, Index))
                    End If

                    oBuilder.AppendLine("end")
                    ' isnull turns the unset variable into 0 when the permission already existed.
                    oBuilder.AppendLine("select isnull(@PermissionId, 0);")

                    Return SqlHelper.ExecuteScalar(oBuilder.ToString, ConnectionString)
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_Permission.CreateSystemPermission: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

    End Class

End Namespace
