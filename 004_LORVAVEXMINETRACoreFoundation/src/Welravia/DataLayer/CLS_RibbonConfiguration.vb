' Reads and writes the dbRibbonConfiguration table, which holds a tree of pages (ItemType 0),
' groups (ItemType 1) whose ParentId points at a page, and items (ItemType 2) whose ParentId
' points at a group. It also reads the dbnivmen00 menu options that rows link to through
' MenuOptionId. Every method builds one inline SQL batch, wraps text values in quotes through
' SqlText, and hands the batch to SqlHelper with the ConnectionString property, so that property
' must hold a value before any call. The cleanup methods prune the tree bottom-up: missing items
' first, then groups left without children, then pages left without children.
#Region "Imports"

Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer

#End Region

Namespace Welravia.DataLayer
    ''' <summary>
    ''' Instances hold no row state; apart from the shared connection string, every call stands on
    ''' its own.
    ''' </summary>
    Public Class CLS_RibbonConfiguration
#Region "Variables"

        Private m_RibbonDataAdapter As SqlClient.SqlDataAdapter
        Private m_RibbonCommandBuilder As SqlClient.SqlCommandBuilder

#End Region

#Region "properties"
        ''' <summary>
        ''' Stays Nothing when the global configuration is absent or its connection string is empty,
        ''' and a caller must then assign it.
        ''' </summary>
        Public Property ConnectionString As String


#End Region

        Public Sub New()

            ' CONFIG is tested first so that the connection-string read is skipped when no
            ' configuration object exists.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If


        End Sub
#Region "SQL-Procedure"

        ''' <summary>
        ''' Doubles each single quote so the value can sit inside a quoted T-SQL literal; for
        ''' example, Sales 'Q1' becomes Sales ''Q1''. Convert.ToString turns Nothing into an empty
        ''' string, so a missing value is written as ''.
        ''' </summary>
        Private Shared Function SqlText(ByVal Value As Object) As String
            Return Convert.ToString(Value).Replace("'", "''")
        End Function

        '------------------------------------------------------------------------------------------------------
        Public Function GetSimpleTable() As DataTable
            Dim CommandSQL As String

            ' Returns every column and every row, unfiltered.
            CommandSQL = "select * from dbRibbonConfiguration"
            Return SqlHelper.ExecuteDatatable(CommandSQL, ConnectionString)
        End Function
        Public Function GetUnassignedOptionMenu() As DataTable
            Dim CommandSQL As New StringBuilder

            CommandSQL.AppendLine("select ID, Opcion00 as Opcion from dbnivmen00 where ")
            ' The MenuOptionId > 0 filter also drops NULL values, which would otherwise make NOT
            ' IN match no row at all.
            CommandSQL.AppendLine(" id not in (select MenuOptionId from dbRibbonConfiguration where MenuOptionId > 0)")
            Return SqlHelper.ExecuteDatatable(CommandSQL.ToString, ConnectionString)
        End Function
        ''' <summary>
        ''' Matches only pages (ItemType 0) whose Description or ProgramCode equals the name. The
        ''' batch yields the first matching id or 0, so the result is True only for a positive
        ''' numeric id, and a page stored with id 0 counts as absent.
        ''' </summary>
        Public Function PageAlreadyExists(ByVal PageName As String) As Boolean
            Dim CommandSQL As New StringBuilder
            Dim intRes As Object

            CommandSQL.AppendLine($"if exists(select id from dbRibbonConfiguration where (Description = '{SqlText(PageName)}' or {NameOf(CLS_RibbonConfigurationInfo.ProgramCode)} = '{SqlText(PageName)}') and {NameOf(CLS_RibbonConfigurationInfo.ItemType)} = 0)")
            CommandSQL.AppendLine($"select top 1 id from dbRibbonConfiguration where (Description = '{SqlText(PageName)}' or {NameOf(CLS_RibbonConfigurationInfo.ProgramCode)} = '{SqlText(PageName)}') and {NameOf(CLS_RibbonConfigurationInfo.ItemType)} = 0;")
            CommandSQL.AppendLine("else")
            CommandSQL.AppendLine("select 0;")
            intRes = SqlHelper.ExecuteScalar(CommandSQL.ToString, ConnectionString)

            Return (intRes IsNot Nothing AndAlso IsNumeric(intRes) AndAlso CInt(intRes) > 0)

        End Function

        Public Function GetOptionMenu() As DataTable
            Dim CommandSQL As New StringBuilder


            ' Only active options are returned, while GetUnassignedOptionMenu ignores the active
            ' flag.
            CommandSQL.AppendLine("select ID, Opcion00 as Opcion from dbnivmen00 where activa00 = 1 ")
            Return SqlHelper.ExecuteDatatable(CommandSQL.ToString, ConnectionString)
        End Function

        ''' <summary>
        ''' Rewrites every column of the row with the given Id, MenuOptionId included. It returns
        ''' the Id passed in whether or not a row matched, and 0 for a Nothing argument. On an error
        ''' only the message is kept, prefixed with the method name.
        ''' </summary>
        Public Function UpdateChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim strCommand As StringBuilder
            Dim intId As Integer = 0

            Try
                If RibbonConfigurationInfo IsNot Nothing Then
                    With RibbonConfigurationInfo
                        strCommand = New StringBuilder
                        strCommand.AppendLine("UPDATE dbRibbonConfiguration SET ")
                        ' Column names come from NameOf on the entity's properties, so renaming a
                        ' property changes the SQL too. Description is spelled out because the
                        ' property is named Descripcion.
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ParentId)}] = {.ParentId}, ")
                        strCommand.AppendLine($"[Description] = '{SqlText(.Descripcion)}', ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.Order)}] = {.Order}, ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ItemType)}] = {.ItemType}, ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ProgramCode)}] = '{SqlText(.ProgramCode)}', ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.MenuOptionId)}] = {.MenuOptionId} ")
                        strCommand.AppendLine($"WHERE {NameOf(CLS_RibbonConfigurationInfo.Id)} = {.Id}")
                        SqlHelper.ExecuteScalar(strCommand.ToString, ConnectionString)
                        Return RibbonConfigurationInfo.Id
                    End With
                Else
                    Return 0
                End If
            Catch ex As Exception
                Throw New Exception($"UpdateChild: {ex.Message}")
            End Try
        End Function
        ''' <summary>
        ''' SCOPE_IDENTITY runs in the same batch as the INSERT and returns the identity it created,
        ''' which CInt turns into the result. A Nothing argument inserts nothing and returns 0.
        ''' </summary>
        Public Function InsertChild(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim strCommand As String
            Dim intId As Integer = 0

            If RibbonConfigurationInfo IsNot Nothing Then
                With RibbonConfigurationInfo
                    strCommand = "INSERT INTO dbRibbonConfiguration " &
                            $"([ParentId],[Description],[MenuOptionId],[Order],[ItemType], [ProgramCode])" &
                            $"VALUES({.ParentId},'{SqlText(.Descripcion)}',{.MenuOptionId},{.Order},{.ItemType},'{SqlText(.ProgramCode)}'); " &
                            "select SCOPE_IDENTITY()"
                    intId = CInt(SqlHelper.ExecuteScalar(strCommand, ConnectionString))
                End With
            End If
            Return intId
        End Function
        ''' <summary>
        ''' Same as UpdateChild except that MenuOptionId is left unchanged.
        ''' </summary>
        Public Function UpdateParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim strCommand As StringBuilder
            Dim intId As Integer = 0

            Try
                If RibbonConfigurationInfo IsNot Nothing Then
                    With RibbonConfigurationInfo
                        strCommand = New StringBuilder
                        strCommand.AppendLine("UPDATE dbRibbonConfiguration SET ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ParentId)}] = {.ParentId}, ")
                        strCommand.AppendLine($"[Description] = '{SqlText(.Descripcion)}', ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.Order)}] = {.Order}, ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ItemType)}] = {.ItemType}, ")
                        strCommand.AppendLine($"[{NameOf(CLS_RibbonConfigurationInfo.ProgramCode)}] = '{SqlText(.ProgramCode)}' ")
                        strCommand.AppendLine($"WHERE {NameOf(CLS_RibbonConfigurationInfo.Id)} = {.Id}")
                        SqlHelper.ExecuteScalar(strCommand.ToString, ConnectionString)
                        Return RibbonConfigurationInfo.Id
                    End With
                Else
                    Return 0
                End If
            Catch ex As Exception
                Throw New Exception($"UpdateParent: {ex.Message}")
            End Try
        End Function
        ''' <summary>
        ''' Leaves MenuOptionId out of the column list, so that column takes whatever the table
        ''' gives it by default.
        ''' </summary>
        Public Function InsertParent(RibbonConfigurationInfo As CLS_RibbonConfigurationInfo) As Integer
            Dim strCommand As String
            Dim intId As Integer = 0

            If RibbonConfigurationInfo IsNot Nothing Then
                With RibbonConfigurationInfo
                    strCommand = "INSERT INTO dbRibbonConfiguration " &
                            $"([ParentId],[Description],[Order],[ItemType],[ProgramCode])" &
                            $"VALUES({.ParentId},'{SqlText(.Descripcion)}',{.Order},{.ItemType},'{SqlText(.ProgramCode)}'); " &
                            "select SCOPE_IDENTITY()"
                    intId = CInt(SqlHelper.ExecuteScalar(strCommand, ConnectionString))
                End With
            End If
            Return intId
        End Function
        ''' <summary>
        ''' Both parameters are untyped and pass through SqlText as text. If the scalar comes back
        ''' as Nothing because no active option matches, CInt turns it into 0.
        ''' </summary>
        Public Function GetOptionMenu(Opcion, ProgramCode) As Integer
            Dim CommandSQL As String
            Dim Id As Integer
            CommandSQL = $"select top 1 ID from dbnivmen00 where activa00 = 1 and ProgramCode00 = '{SqlText(ProgramCode)}' and Opcion00 = '{SqlText(Opcion)}'"
            Id = CInt(SqlHelper.ExecuteScalar(CommandSQL, ConnectionString))
            Return Id
        End Function

        ''' <summary>
        ''' Returns Nothing for a blank name; otherwise it returns the DataTable typed as Object.
        ''' </summary>
        Public Function GetPageConfiguration(PageName As String, Optional ByVal ProgramCode As String = Nothing) As Object
            Dim strSQL As String
            Dim strProgramC As String
            If String.IsNullOrWhiteSpace(PageName) Then Return Nothing

            strProgramC = String.Empty
            ' The ProgramCode condition is added only when a code is given, so without one every
            ' page with that Description is included.
            If Not String.IsNullOrWhiteSpace(ProgramCode) Then
                strProgramC = $"and [{NameOf(CLS_RibbonConfigurationInfo.ProgramCode)}] = '{SqlText(ProgramCode)}'"
            End If

            strSQL = String.Empty
            ' The three inserts must run in this order, because each one reads the ids added by
            ' the previous one. For example, page 10, group 11 with parent 10 and item 12 with
            ' parent 11 fill #temp with 10, then 11, then 12, and the final select returns those
            ' three rows. Rows more than two levels below a page are not collected.
            strSQL &= $"create table #temp(Id int, ItemType int) {ControlChars.NewLine}"
            strSQL &= $"insert into #temp select Id, ItemType from dbRibbonConfiguration where [{NameOf(CLS_RibbonConfigurationInfo.ItemType)}] = 0 and [Description] = '{SqlText(PageName)}' {strProgramC} {ControlChars.NewLine}"
            strSQL &= $"insert into #temp select Id, ItemType from dbRibbonConfiguration where parentId in (select Id from #temp where ItemType = 0) {ControlChars.NewLine}"
            strSQL &= $"insert into #temp select Id, ItemType from dbRibbonConfiguration where parentId in (select Id from #temp where ItemType = 1) {ControlChars.NewLine}"
            strSQL &= $"select * from dbRibbonConfiguration where Id in (select Id from #temp) {ControlChars.NewLine}"

            ' Drops the temporary table inside the same batch, so it does not linger in the
            ' session.
            strSQL &= "drop table #temp"

            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)

        End Function

        ''' <summary>
        ''' All four values must match exactly; the result is whatever ExecuteScalar returns for the
        ''' first Id found.
        ''' </summary>
        Public Function RibbonGetElementId(ByVal ProgramCode As String, ByVal ItemType As Integer, ByVal Description As String, ByVal ParentId As Integer) As Object
            Dim CommandSQL As String
            CommandSQL = $"select top 1 Id from dbRibbonConfiguration where [{NameOf(CLS_RibbonConfigurationInfo.ProgramCode)}] = '{SqlText(ProgramCode)}' and [{NameOf(CLS_RibbonConfigurationInfo.ItemType)}] = {ItemType} and [Description] = '{SqlText(Description)}' and [{NameOf(CLS_RibbonConfigurationInfo.ParentId)}] = {ParentId}"
            Return SqlHelper.ExecuteScalar(CommandSQL, ConnectionString)
        End Function
        ''' <summary>
        ''' FieldName is bracketed and any ] inside it is doubled, so the name stays one identifier;
        ''' for example, Order becomes [Order], which the reserved word needs.
        ''' </summary>
        Public Function RibbonGetFieldValue(ByVal Id As Object, ByVal FieldName As Object) As Object
            Dim CommandSQL As String
            CommandSQL = $"select top 1 [{Convert.ToString(FieldName).Replace("]", "]]")}] from dbRibbonConfiguration where [{NameOf(CLS_RibbonConfigurationInfo.Id)}]={Id}"
            Return SqlHelper.ExecuteScalar(CommandSQL, ConnectionString)
        End Function
        Public Function RibbonUpdateOrder(ByVal Id As Object, ByVal Order As Object) As Object
            Dim CommandSQL As String
            ' Order and Id go in through their string form, so callers must pass numeric values.
            CommandSQL = $"update dbRibbonConfiguration set [{NameOf(CLS_RibbonConfigurationInfo.Order)}]={Order} where [{NameOf(CLS_RibbonConfigurationInfo.Id)}]={Id}"
            Return SqlHelper.ExecuteNonQuery(CommandSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Maps only the first row through GetEntityObject and returns Nothing when no row has that
        ''' Id.
        ''' </summary>
        Public Function RibbonGetElementById(Id As Integer) As CLS_RibbonConfigurationInfo
            Dim RibbonConfigurationInfo As CLS_RibbonConfigurationInfo
            Dim dtbRibbonConfiguration As DataTable
            Dim strSQL As String

            Try
                strSQL = $"select * from dbRibbonConfiguration where [{NameOf(CLS_RibbonConfigurationInfo.Id)}] = {Id}"
                dtbRibbonConfiguration = SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
                If dtbRibbonConfiguration IsNot Nothing AndAlso dtbRibbonConfiguration.Rows.Count > 0 Then
                    Return GetEntityObject(dtbRibbonConfiguration.Rows(0))
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Throw New Exception($"RibbonGetElementById: {ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' IIf evaluates both branches and returns Object. Each column is read even when it is
        ''' DBNull, and DBNull becomes 0 for the numeric fields and Nothing for the two text fields.
        ''' A column absent from the row raises an error, which is rethrown with the method name.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As CLS_RibbonConfigurationInfo
            Dim RibbonConfigurationInfo As CLS_RibbonConfigurationInfo

            Try
                If Row IsNot Nothing Then
                    RibbonConfigurationInfo = New CLS_RibbonConfigurationInfo With {.Id = IIf(Row("Id") IsNot DBNull.Value, Row("Id"), 0),
                                                                                   .Descripcion = IIf(Row("Description") IsNot DBNull.Value, Row("Description"), Nothing),
                                                                                   .ItemType = IIf(Row("ItemType") IsNot DBNull.Value, Row("ItemType"), 0),
                                                                                   .Order = IIf(Row("Order") IsNot DBNull.Value, Row("Order"), 0),
                                                                                   .MenuOptionId = IIf(Row("MenuOptionId") IsNot DBNull.Value, Row("MenuOptionId"), 0),
                                                                                   .ParentId = IIf(Row("ParentId") IsNot DBNull.Value, Row("ParentId"), 0),
                                                                                   .ProgramCode = IIf(Row("ProgramCode") IsNot DBNull.Value, Row("ProgramCode"), Nothing)}

                    Return RibbonConfigurationInfo
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                Throw New Exception($"GetEntityObject: {ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Deletes the groups of one page that have no children. count(*) always yields exactly one
        ''' row, so TOP 1 together with &lt;=0 means that no row names the group as its ParentId.
        ''' </summary>
        Public Sub RibbonRemoveEmptyGroups(PageId As Integer)
            Dim strSQL As String

            strSQL = String.Empty
            strSQL &= "delete from dbRibbonConfiguration where Id in "
            strSQL &= $"(select Id from dbRibbonConfiguration as Ribbon where ParentId={PageId} and ItemType=1 and "
            strSQL &= "(select top 1 count(*) from dbRibbonConfiguration where ParentId = Ribbon.Id)<=0)"
            ' This runs against the ConnectionString property, like the other queries here.
            SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)
        End Sub

        ''' <summary>
        ''' Builds a quoted list such as 'Save','Print' from the names to keep. An empty or Nothing
        ''' list becomes '' so the IN clause stays valid, which then deletes every item of the group
        ''' that carries a program code, except an item whose Description is ''.
        ''' </summary>
        Public Sub RibbonRemoveMissingItems(GroupId As Integer, CurrentOptionsList As List(Of String))
            Dim strSQL As String
            Dim strList As String

            strList = String.Empty
            If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                For Each itm In CurrentOptionsList
                    If Not String.IsNullOrWhiteSpace(strList) Then
                        strList &= ","
                    End If
                    strList &= $"'{SqlText(itm)}'"
                Next
            End If
            If String.IsNullOrWhiteSpace(strList) Then
                strList = "''"
            End If

            ' Copies the group's items into #temp first, then deletes by Id. Items with a NULL or
            ' blank ProgramCode are never deleted here.
            strSQL = $"select * into #temp from dbRibbonConfiguration where ParentId = {GroupId} and ItemType = 2 {ControlChars.NewLine}"
            strSQL &= $"delete from dbRibbonConfiguration where Id in {ControlChars.NewLine}"
            strSQL &= $"(select Id from #temp where [Description] not in ({strList}) and isnull(ProgramCode,'')<>'') {ControlChars.NewLine}"
            strSQL &= $"drop table #temp"

            SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)

        End Sub

        Public Sub RibbonFixGroupProgramCode(PageId As Integer, ProgramCode As String)

            Dim strSQL As String

            ' Sets the code only on groups of the page that have none, so any existing group code
            ' is kept.
            strSQL = $"update dbRibbonConfiguration set ProgramCode = '{SqlText(ProgramCode)}' where ParentId = {PageId} and ItemType = 1 and isnull(ProgramCode,'') = ''"
            SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)
        End Sub

        ''' <summary>
        ''' Returns the first non-blank ProgramCode among the children of ItemId, and Nothing when
        ''' ItemId is 0 or less. GROUP BY collapses duplicates, but with several distinct codes and
        ''' no ORDER BY, which one comes back is not fixed.
        ''' </summary>
        Public Function FindProgramCodeItem(ItemId As Integer) As String
            Dim strSQL As String

            Try
                If ItemId > 0 Then
                    strSQL = $"SELECT TOP 1 ProgramCode from dbRibbonConfiguration where ParentId = {ItemId} and ISNULL(ProgramCode,'') <> '' GROUP BY ProgramCode"
                    Return SqlHelper.ExecuteScalar(strSQL, ConnectionString)
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Throw New Exception($"FindProgramCodeItem: {ex.Message}")
            End Try
        End Function

        ''' <summary>
        ''' Deletes every row in the whole table, whether page, group or item, whose ID is not in
        ''' the list. An empty or Nothing list skips the delete entirely. The statement is passed to
        ''' CLS_FileAccess.WriteTextFile under the name RibbonDelete.txt before it runs.
        ''' </summary>
        Public Sub RibbonRemoveItems(CurrentOptionsList As List(Of Integer))
            Dim strSQL As String
            Dim strListID As String

            Try
                If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                    strListID = String.Join(",", CurrentOptionsList.ToArray)
                    strSQL = $"DELETE FROM dbRibbonConfiguration WHERE ID NOT IN ({strListID})"
                    CLS_FileAccess.WriteTextFile("RibbonDelete.txt", strSQL)
                    SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)
                End If

            Catch ex As Exception
                Throw New Exception($"RibbonRemoveItems: {ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' Limited to items (ITEMTYPE 2) whose program code equals Parent. ISNULL maps NULL to '0'
        ''' and the IIF maps an empty string to '0', so a Parent of 0 targets items that have no
        ''' program code.
        ''' </summary>
        Public Sub RibbonRemoveItems(Parent As String, CurrentOptionsList As List(Of Integer))
            Dim strSQL As String
            Dim strListID As String

            Try
                If CurrentOptionsList IsNot Nothing AndAlso CurrentOptionsList.Count > 0 Then
                    strListID = String.Join(",", CurrentOptionsList.ToArray)
                    strSQL = $"DELETE FROM dbRibbonConfiguration WHERE (ISNULL(ProgramCode,'0') = '{SqlText(Parent)}' OR IIF(ProgramCode = '', '0', ProgramCode ) = '{SqlText(Parent)}') AND ITEMTYPE = 2 AND ID NOT IN ({strListID})"
                    CLS_FileAccess.WriteTextFile("RibbonDelete.txt", strSQL)
                    SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)
                End If

            Catch ex As Exception
                Throw New Exception($"RibbonRemoveItems: {ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' Groups are removed before pages, so a page whose only groups were empty goes in the same
        ''' call. For example, page 1 holding just an empty group 2 loses group 2 in the first
        ''' delete, and the second delete then finds page 1 childless and removes it.
        ''' </summary>
        Public Sub RibbonRemoveEmtyPagesAndGroups()
            Dim strSQL As String

            Try
                strSQL = "delete from dbRibbonConfiguration where Id in(select Id from dbRibbonConfiguration as Ribbon where ItemType=1 and (select top 1 count(*) from dbRibbonConfiguration where ParentId = Ribbon.Id)<=0)"
                SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)

                strSQL = "delete from dbRibbonConfiguration where Id in(select Id from dbRibbonConfiguration as Ribbon where ItemType=0 and (select top 1 count(*) from dbRibbonConfiguration where ParentId = Ribbon.Id)<=0)"
                SqlHelper.ExecuteNonQuery(strSQL, ConnectionString)
            Catch ex As Exception
                Throw New Exception($"RibbonRemoveEmtyPagesAnnGroups: {ex.Message}")
            End Try
        End Sub

#End Region

    End Class
End Namespace
