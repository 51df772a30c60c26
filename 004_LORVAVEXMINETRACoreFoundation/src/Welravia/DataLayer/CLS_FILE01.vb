' Reads and writes rows of the dbdbfile01 table and maps each row to and from a CLS_MenuOptionInfo
' entity. Inserts and updates build SQL text with the entity's string fields passed through
' sqlEscape. They then write the icon and file byte arrays in a second step, by filling a
' DataTable and sending it back through its data adapter, keyed by the row id that the first
' statement produced or targeted. Reads go through GetEntityObject(DataRow, ...), which both the
' id lookup and FindBy use to turn rows into entities; IncludeFile decides whether blob columns
' are fetched and copied. Methods that reach the database use the connection string held by the
' instance, so it must be set before any such call.
Namespace Welravia.DataLayer
Public Class CLS_FILE01


    ''' <summary>
    ''' Connection string for every database call made by this instance, set by either constructor
    ''' or the property. It is read at call time, so a change applies to later calls.
    ''' </summary>
    Private m_ConnectionString As String
    Public Property ConnectionString As String
        Get
            Return Me.m_ConnectionString
        End Get
        Set(value As String)
            Me.m_ConnectionString = value
        End Set
    End Property


    ''' <summary>
    ''' Takes the connection string from the shared global configuration when that object exists;
    ''' otherwise the field stays Nothing until the property is set.
    ''' </summary>
    Public Sub New()
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
            Me.m_ConnectionString = PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Uses the given connection string as is and ignores the global configuration.
    ''' </summary>
    Public Sub New(ConnectionString As String)
        Me.m_ConnectionString = ConnectionString
    End Sub

    Public Function GetInsertString(MenuOption As EntityObjects.CLS_MenuOptionInfo) As String
        If MenuOption IsNot Nothing Then
            With MenuOption
                ' Each IIf in the column list has a twin in the values list guarded by the same
                ' test, which keeps the column and value counts equal when either array is present
                ' or absent.
                Return _
                    "insert into dbdbFile01 (idpadre01, clave01, tipo01, archivo01, descct01, desclg01, param01, fhaalta01, fhamod01, usralta01, usrmod01, fhafile01, filelen01, UrlDocumentation, ProgramCode" &
                    IIf(.Icon IsNot Nothing, ", Icono01", "") & _
                    "" & _
                    IIf(.FileData IsNot Nothing, ", File01", "") & ") " & _
                    "values (" & _
                    .MenuId & ", '" & _
                    PROCNASA.Funciones.sqlEscape(.Clave) & "', " & _
                    .ItemType & ", '" & _
                    PROCNASA.Funciones.sqlEscape(.FileFullPath) & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.ShortDescription) & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.LongDescription) & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.Parameters) & "', '" & _
                    Format(.CreationDate, "MM/dd/yyyy") & "', '" & _
                    Format(.ModificationDate, "MM/dd/yyyy") & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.CreationUser) & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.ModificationUser) & "', '" & _
                    Format(.FileDate, "MM/dd/yyyy") & "', " & _
                    .FileSize & ", '" & _
                    PROCNASA.Funciones.sqlEscape(.UrlDocumentation) & "', '" & _
                    PROCNASA.Funciones.sqlEscape(.ProgramCode) & "'" & _
                    IIf(.Icon IsNot Nothing, ", @Icon", "") & _
                    "" & _
                    IIf(.FileData IsNot Nothing, ", @FileData", "") & "); select @@identity as Id;"
            End With
        Else
            ' A Nothing argument raises a plain Exception rather than returning an empty string.
            Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
        End If
    End Function

    Public Function Insert(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        If MenuOption IsNot Nothing Then
            With MenuOption
                Dim IconData As Byte() = .Icon
                Dim FileBytes As Byte() = .FileData
                ' Cleared only while the text is built, so GetInsertString leaves out the blob
                ' columns and their placeholders.
                .Icon = Nothing
                .FileData = Nothing
                Dim SQl As String = GetInsertString(MenuOption)
                ' Restored before execution, so SaveFileAndIconData below receives the bytes and
                ' the caller's object ends unchanged.
                .Icon = IconData
                .FileData = FileBytes
                Dim result As Integer = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(SQl, Me.m_ConnectionString)
                ' Called whatever the id; SaveFileAndIconData does nothing for an id of zero or
                ' less or when both arrays are empty, and its Boolean result is ignored here.
                Me.SaveFileAndIconData(result, .Icon, .FileData)
                Return result
            End With
        Else
            Throw New Exception("No recibí el parámetros para ejecutar esta función.")
        End If
    End Function

    ''' <summary>
    ''' Writes icon and file bytes into an existing row: it fills a DataTable with just those
    ''' columns for the id, changes them in memory and pushes the change back with the adapter's
    ''' Update. Returns False without touching the table when the id is not positive or when both
    ''' arrays are Nothing or empty, and also False when no row has that id. An empty array counts
    ''' as absent, so this path can replace a stored blob but never clears one. For example, an Icon
    ''' of 0 bytes with a FileData of 10 bytes changes only file01.
    ''' </summary>
    Public Function SaveFileAndIconData(OptionId As Integer, Icon As Byte(), FileData As Byte()) As Boolean
        If OptionId > 0 Then
            If (Icon IsNot Nothing AndAlso Icon.Length > 0) OrElse (FileData IsNot Nothing AndAlso FileData.Length > 0) Then
                Dim data As New PROCNASA.DataAccess.CLS_DATA(Me.m_ConnectionString)
                ' The id is an Integer, so concatenating it adds only digits to the query.
                data.SetDataAdapter_("select icono01, file01 from dbdbFile01 where id = " & OptionId)
                Dim dt As New DataTable
                data.DataAdapter.Fill(dt)
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        If Icon IsNot Nothing AndAlso Icon.Length > 0 Then
                            dr("icono01") = Icon
                        End If
                        If FileData IsNot Nothing AndAlso FileData.Length > 0 Then
                            dr("file01") = FileData
                        End If
                    Next
                    ' Sends the in-memory changes to icono01 and file01 back through the adapter
                    ' prepared by SetDataAdapter_.
                    data.DataAdapter.Update(dt)
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Function Update(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        Try
            If MenuOption IsNot Nothing Then
                With MenuOption
                    ' Placeholders {0} to {15} map by position to the arguments below. {15}, the
                    ' last one, is .Id in the where clause, so adding a column means inserting a
                    ' placeholder and renumbering the ones after it.
                    Dim sql As String = String.Format(
                        "update dbdbfile01 set " &
                        "idpadre01 = {0}, " &
                        "tipo01 = {1}, " &
                        "archivo01 = '{2}', " &
                        "descct01 = '{3}', " &
                        "desclg01 = '{4}', " &
                        "param01 = '{5}', " &
                        "fhaalta01 = '{6}', " &
                        "fhamod01 = '{7}', " &
                        "usralta01 = '{8}', " &
                        "usrmod01 = '{9}', " &
                        "fhafile01 = '{10}', " &
                        "filelen01 = {11}, " &
                        "UrlDocumentation = '{12}', " &
                        "ProgramCode = '{13}', " &
                        "clave01 = '{14}' " &
                        "where id = {15}; select @@rowcount as Modificados;", _
                        .MenuId,
                        .ItemType,
                        PROCNASA.Funciones.sqlEscape(.FileFullPath),
                        PROCNASA.Funciones.sqlEscape(.ShortDescription),
                        PROCNASA.Funciones.sqlEscape(.LongDescription),
                        PROCNASA.Funciones.sqlEscape(.Parameters),
                        Format(.CreationDate, "MM/dd/yyyy"),
                        Format(.ModificationDate, "MM/dd/yyyy"),
                        PROCNASA.Funciones.sqlEscape(.CreationUser),
                        PROCNASA.Funciones.sqlEscape(.ModificationUser),
                        Format(.FileDate, "MM/dd/yyyy"),
                        .FileSize,
                        PROCNASA.Funciones.sqlEscape(.UrlDocumentation),
                        PROCNASA.Funciones.sqlEscape(.ProgramCode),
                        PROCNASA.Funciones.sqlEscape(.Clave),
                        .Id)
                    ' The scalar is the @@rowcount selected after the update in the same batch.
                    Dim modifiedrows As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, Me.m_ConnectionString)
                    If modifiedrows > 0 Then
                        ' Same fill-and-update pattern as SaveFileAndIconData; an empty array
                        ' leaves its stored column as it was.
                        If (.Icon IsNot Nothing AndAlso .Icon.Length > 0) OrElse (.FileData IsNot Nothing AndAlso .FileData.Length > 0) Then
                            Dim data As New PROCNASA.DataAccess.CLS_DATA(Me.m_ConnectionString)
                            data.SetDataAdapter_("select id, icono01, file01 from dbdbFile01 where id = " & .Id)
                            Dim dt As New DataTable
                            data.DataAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                For Each dr As DataRow In dt.Rows
                                    If .Icon IsNot Nothing AndAlso .Icon.Length > 0 Then
                                        dr("icono01") = .Icon
                                    End If
                                    If .FileData IsNot Nothing AndAlso .FileData.Length > 0 Then
                                        dr("file01") = .FileData
                                    End If
                                Next
                                data.DataAdapter.Update(dt)
                            End If
                        End If
                    End If
                    ' Returned even when the blob step found no row to change.
                    Return modifiedrows
                End With
            Else
                Throw New Exception("No recibí el parámetro necesario para ejecutar esta función.")
            End If
        Catch ex As Exception
            ' TargetSite names the method that threw, which can be a callee rather than Update
            ' itself.
            Console.WriteLine(String.Format("Error en la función CLS_FILE01.Update({0}): {1}", ex.TargetSite.Name, ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Follows the same insert-then-blob sequence as Insert and returns the scalar from the insert,
    ''' but writes the blobs inline and never restores the arrays. After the call, the entity's Icon
    ''' and FileData are Nothing if they were set. The blob step runs only when the returned id is
    ''' positive and at least one array is non-empty.
    ''' </summary>
    Public Function CreateMenuOption(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        If MenuOption IsNot Nothing Then
            With MenuOption
                Dim Icon As Byte() = Nothing
                Dim FileData As Byte() = Nothing
                'almaceno imagen del icon si trae
                If MenuOption.Icon IsNot Nothing Then
                    Icon = MenuOption.Icon
                    MenuOption.Icon = Nothing
                End If
                'almaceno blob de archivo si trae 
                If MenuOption.FileData IsNot Nothing Then
                    FileData = MenuOption.FileData
                    MenuOption.FileData = Nothing
                End If
                ' Both arrays are Nothing at this point, so the statement omits the blob columns
                ' and their placeholders.
                Dim SQl As String = GetInsertString(MenuOption)
                'saves information into dbdbFile01 table
                Dim result As Integer = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(SQl, Me.m_ConnectionString)
                'Saves icon image and file data into dbdbFile01 table
                If result > 0 Then
                    If (Icon IsNot Nothing AndAlso Icon.Length > 0) OrElse (FileData IsNot Nothing AndAlso FileData.Length > 0) Then
                        Dim data As New PROCNASA.DataAccess.CLS_DATA(Me.m_ConnectionString)
                        data.SetDataAdapter_("select id, icono01, file01 from dbdbFile01 where id = " & result)
                        Dim dt As New DataTable
                        data.DataAdapter.Fill(dt)
                        ' When no row has the new id, the blob write is skipped without error and
                        ' the id is still returned.
                        If dt.Rows.Count > 0 Then
                            For Each dr As DataRow In dt.Rows
                                If Icon IsNot Nothing AndAlso Icon.Length > 0 Then
                                    dr("icono01") = Icon
                                End If
                                If FileData IsNot Nothing AndAlso FileData.Length > 0 Then
                                    dr("file01") = FileData
                                End If
                            Next
                            data.DataAdapter.Update(dt)
                        End If
                    End If
                End If
                Return result
            End With
        Else
            Throw New Exception("No recibí el parámetros para ejecutar esta función.")
        End If
    End Function

    Public Function Delete(MenuOption As EntityObjects.CLS_MenuOptionInfo) As Integer
        Try
            If MenuOption IsNot Nothing Then
                Dim sql As String = String.Format("delete dbdbfile01 where id = {0}; select @@rowcount as borrados;", MenuOption.Id)
                Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteScalar(sql, m_ConnectionString)
            Else
                Throw New Exception("No recibí el parámetros para ejecutar esta instrucción.")
            End If
        Catch ex As Exception
            Dim msgBase As String = String.Format("CLS_FILE01.Delete: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
    End Function

    ''' <summary>
    ''' Loads one row by id. When no row matches, it returns a new default entity instead of
    ''' Nothing, so callers detect absence by checking for default values.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer, IncludeFile As Boolean) As EntityObjects.CLS_MenuOptionInfo
        Dim option_ As EntityObjects.CLS_MenuOptionInfo = Nothing
        Try
            ' {0} lands between ProgramCode and clave01, so with IncludeFile the list reads
            ' ...ProgramCode, file01, clave01. icono01 is always selected but is copied only when
            ' IncludeFile is True.
            Dim sql As String = String.Format(
                "select id, idpadre01, tipo01, archivo01, descct01, desclg01, param01, icono01, fhaalta01, fhamod01, usralta01, usrmod01, fhafile01, filelen01, UrlDocumentation, ProgramCode{0}, clave01 " &
                "from dbdbfile01 where id = {1}",
                IIf(IncludeFile, ", file01", ""),
                Id
            )
            Dim dt As DataTable = Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, Me.m_ConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Only the first row is mapped; any further rows are ignored.
                option_ = Me.GetEntityObject(dt.Rows.Item(0), IncludeFile)
            Else
                option_ = New EntityObjects.CLS_MenuOptionInfo
            End If
        Catch ex As Exception
            ' When the row mapping fails, its message already has this prefix, so the text reads
            ' CLS_FILE01.GetEntityObject: CLS_FILE01.GetEntityObject: followed by the original
            ' message.
            Dim msgBase As String = String.Format("CLS_FILE01.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
        Return option_
    End Function

    ''' <summary>
    ''' Maps one row to a new entity. Numeric and date columns are copied only when not DBNull,
    ''' leaving the entity's defaults otherwise. Text columns go through ToString.Trim, so a DBNull
    ''' becomes an empty string and padding is removed. Every column read here except icono01 and
    ''' file01 must exist in the row's table or Row.Item throws. icono01 is read only when
    ''' IncludeFile is True, and file01 is also checked with Columns.Contains because callers select
    ''' it only on request.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow, IncludeFile As Boolean) As EntityObjects.CLS_MenuOptionInfo
        Try
            If Row IsNot Nothing Then
                Dim entity As New EntityObjects.CLS_MenuOptionInfo
                With entity
                    'id
                    If Not IsDBNull(Row.Item("id")) Then .Id = Row.Item("id")
                    'clave01
                    If Not IsDBNull(Row.Item("clave01")) Then
                        .Clave = Row.Item("clave01")
                    End If
                    'idpadre01 -> MenuId
                    If Not IsDBNull(Row.Item("idpadre01")) Then
                        .MenuId = Row.Item("idpadre01")
                    End If
                    'tipo01  -> ItemType
                    If Not IsDBNull(Row.Item("tipo01")) Then
                        .ItemType = Row.Item("tipo01")
                    End If
                    'archivo01 -> FileFullPath
                    .FileFullPath = Row.Item("archivo01").ToString.Trim
                    'descct01 -> ShortDescription
                    .ShortDescription = Row.Item("descct01").ToString.Trim
                    'desclg01 -> LongDescription
                    .LongDescription = Row.Item("desclg01").ToString.Trim
                    'param01 -> Parameters
                    .Parameters = Row.Item("param01").ToString.Trim
                    'icono01 -> Icon
                    If IncludeFile AndAlso Not IsDBNull(Row.Item("icono01")) Then .Icon = Row.Item("icono01")
                    'fhaalta01 -> CreationDate
                    If Not IsDBNull(Row.Item("fhaalta01")) Then .CreationDate = Row.Item("fhaalta01")
                    'fhamod01 -> ModificationDate
                    If Not IsDBNull(Row.Item("fhamod01")) Then .ModificationDate = Row.Item("fhamod01")
                    'usralta01 -> CreationUser
                    .CreationUser = Row.Item("usralta01").ToString.Trim
                    'usrmod01 -> ModificationUser
                    .ModificationUser = Row.Item("usrmod01").ToString.Trim
                    'fhafile01 -> FileDate
                    If Not IsDBNull(Row.Item("fhafile01")) Then .FileDate = Row.Item("fhafile01")
                    'filelen01 -> FileSize
                    If Not IsDBNull(Row.Item("filelen01")) Then .FileSize = Row.Item("filelen01")
                    'file01 -> FileData 
                    If IncludeFile AndAlso Row.Table.Columns.Contains("file01") AndAlso Not IsDBNull(Row.Item("file01")) Then .FileData = Row.Item("file01")
                    'UrlDocumentation -> UrlDocumentation
                    .UrlDocumentation = Row.Item("UrlDocumentation").ToString.Trim
                    'ProgramCode datarow -> objeto ProgramCode
                    .ProgramCode = Row.Item("ProgramCode").ToString.Trim
                End With
                Return entity
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            ' Any failure, such as a missing column, surfaces as a new Exception carrying only the
            ' prefixed message.
            Dim msgBase As String = String.Format("CLS_FILE01.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each field of OptionMenu is compared with the same field of a freshly
    ''' constructed entity, and only fields that differ become equality conditions joined with and.
    ''' String fields are compared trimmed and without regard to case, so a value that differs from
    ''' the default only by case or padding adds no condition. With no differing field, every row is
    ''' returned. Returns Nothing, not an empty list, when no row matches.
    ''' </summary>
    Public Function FindBy(OptionMenu As EntityObjects.CLS_MenuOptionInfo, IncludeFile As Boolean) As List(Of EntityObjects.CLS_MenuOptionInfo)
        Dim options As List(Of EntityObjects.CLS_MenuOptionInfo) = Nothing
        Try
            If OptionMenu IsNot Nothing Then
                Dim defaultObject As New EntityObjects.CLS_MenuOptionInfo
                Dim sqlFilter As New Text.StringBuilder
                With OptionMenu
                    ' The order of these checks fixes the order of the conditions. For example,
                    ' Clave X and MenuId 7 with everything else at default give where clave01 =
                    ' 'X' and idpadre01 = '7', with the number quoted because BuildFilterPart
                    ' takes a String.
                    If .FileFullPath.Trim.ToUpper <> defaultObject.FileFullPath.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "archivo01", .FileFullPath))
                    End If
                    If .Id <> defaultObject.Id Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "id", .Id))
                    End If
                    If .ItemType <> defaultObject.ItemType Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "tipo01", .ItemType))
                    End If
                    'clave01 -> key_item_menu (su descripcion corta es el path al programa o formulario) 
                    If .Clave.Trim.ToUpper <> defaultObject.Clave.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "clave01", .Clave))
                    End If
                    If .LongDescription.Trim.ToUpper <> defaultObject.LongDescription.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "desclg01", .LongDescription))
                    End If
                    If .MenuId <> defaultObject.MenuId Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "idpadre01", .MenuId))
                    End If
                    If .ModificationUser.Trim.ToUpper <> defaultObject.ModificationUser.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "usrmod01", .ModificationUser))
                    End If
                    If .CreationUser.Trim.ToUpper <> defaultObject.CreationUser.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "usralta01", .CreationUser))
                    End If
                    If .Parameters.Trim.ToUpper <> defaultObject.Parameters.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "param01", .Parameters))
                    End If
                    If .ShortDescription.Trim.ToUpper <> defaultObject.ShortDescription.Trim.ToUpper Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "descct01", .ShortDescription))
                    End If
                    If String.Compare(.UrlDocumentation.Trim, defaultObject.UrlDocumentation.Trim, True) <> 0 Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "UrlDocumentation", .UrlDocumentation))
                    End If
                    ' Unlike the other string fields, ProgramCode is compared without Trim.
                    If String.Compare(.ProgramCode, defaultObject.ProgramCode, True) <> 0 Then
                        sqlFilter.Append(Me.BuildFilterPart(sqlFilter.ToString, "ProgramCode", .ProgramCode))
                    End If
                End With
                ' Adds where only when a condition exists; otherwise the query is a plain select *
                ' from dbdbfile01.
                If sqlFilter.ToString.Trim <> String.Empty Then sqlFilter = New Text.StringBuilder(String.Format(" where {0}", sqlFilter.ToString.Trim))
                Dim sql As String = String.Format("select * from dbdbfile01 {0}", sqlFilter.ToString.Trim)
                ' select * brings back icono01 and file01 in every case; IncludeFile only decides
                ' whether GetEntityObject copies them into the entities.
                Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, Me.m_ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim entities As New List(Of EntityObjects.CLS_MenuOptionInfo)
                    For Each dr As DataRow In dt.Rows
                        entities.Add(Me.GetEntityObject(dr, IncludeFile))
                    Next
                    options = entities
                End If
            Else
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto TaskList")
            End If
        Catch ex As Exception
            Dim msgBase As String = String.Format("CLS_FILE01.FindBy: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
        Return options
    End Function

    ''' <summary>
    ''' Returns one column = 'value' condition, preceded by and when ActualFilter, the text built so
    ''' far, is non-empty, so the first condition has no prefix. Values are passed through sqlEscape
    ''' and always quoted, numeric columns included.
    ''' </summary>
    Private Function BuildFilterPart(ActualFilter As String, FieldName As String, FieldValue As String) As String
        Dim bfilter As New Text.StringBuilder
        If Not String.IsNullOrEmpty(ActualFilter) Then bfilter.Append(" and ")
        bfilter.Append(String.Format("{0} = '{1}'", FieldName, PROCNASA.Funciones.sqlEscape(FieldValue)))
        Return bfilter.ToString
    End Function

    ''' <summary>
    ''' Returns every column of every row, blobs included, as the raw DataTable from the query
    ''' without mapping it to entities.
    ''' </summary>
    Public Function GetOptionTable() As DataTable
        Try
            Dim sql As String = "select * from dbdbfile01;"
            Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, Me.m_ConnectionString)
        Catch ex As Exception
            Dim msgBase As String = String.Format("CLS_MENU_FILE.GetOptionTable: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
    End Function

    ''' <summary>
    ''' Explicit column list for all rows; icono01 and file01 are appended after urldocumentation
    ''' only when IncludeFileData is True. ProgramCode is not in this list, so callers that need it
    ''' use the parameterless overload.
    ''' </summary>
    Public Function GetOptionTable(IncludeFileData As Boolean) As DataTable
        Try
            Dim sql As String = "select id, clave01, idpadre01, tipo01, archivo01, descct01, desclg01, param01, " &
                "fhaalta01, fhamod01, usralta01, usrmod01, fhafile01, filelen01, urldocumentation " &
                IIf(IncludeFileData, ", icono01, file01 ", "") & " from dbdbfile01;"
            Return Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sql, Me.m_ConnectionString)
        Catch ex As Exception
            Dim msgBase As String = String.Format("CLS_MENU_FILE.GetOptionTable: {0}", ex.Message)
            Console.WriteLine(msgBase)
            Throw New Exception(msgBase)
        End Try
    End Function

End Class
End Namespace
