' Stores on/off menu item permissions per user, per position and per group in three tables, and
' reads them back. Each call builds a fresh CLS_BaseDataObject that carries this class's
' connection string. Saves are T-SQL upserts: the item id and the 1/0 flag are formatted into the
' text, and the user, position or group code is passed as a parameter. GetAllUserPermitions merges
' all three sources into one six-column table in which each row fills only the column pair for its
' source.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports LORVAVEX.EVRERA.Classes

Namespace Welravia.DataLayer
    Public Class CLS_MenuPermitions
        Private m_ConnectionString As String
        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' WelraviaConnectionString is taken as is, even when empty.
        ''' </summary>
        Public Sub New()
            If Not [GLOBAL].CONFIG Is Nothing Then
                Me.m_ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub
        Public Sub New(ByVal ConnectionString As String)
            Me.m_ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' The base constructor first loads the system connection string, and this step replaces it
        ''' with this class's string, even when that string is Nothing.
        ''' </summary>
        Private Function CreateDataObject() As CLS_BaseDataObject
            Dim DataObject As New CLS_BaseDataObject()
            DataObject.ConnectionString = Me.ConnectionString
            Return DataObject
        End Function

        Public Function SaveMenuPermition(ByVal Initials As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
            ' {0} is the item id and {1} the flag; for example, ItemId 15 with Permition True
            ' yields "values(@Initials,15,1)" on insert or "permiso = 1 ... ID_ITEM=15" on update.
            Dim Query As String = String.Format("if not exists(select ID from dbPERMITMENU where (INICPW=@Initials) and (ID_ITEM={0})) " & _
                                                "begin " & _
                                                "     insert into dbPERMITMENU(INICPW,ID_ITEM,permiso) values(@Initials,{0},{1}) " & _
                                                "end else begin " & _
                                                "     update dbPERMITMENU set permiso = {1} where (INICPW=@Initials) and (ID_ITEM={0}) " & _
                                                "end", ItemId, IIf(Permition, 1, 0))
            ' If(Initials, String.Empty) keeps a Nothing parameter value from being sent. The
            ' affected-row count is discarded, so True comes back whenever no exception is thrown.
            CreateDataObject().ExecuteNonQuery(Query, New String() {"@Initials"}, New Object() {If(Initials, String.Empty)})
            Return True
        End Function


        Public Function ActivateMenuForUser(ByVal Initials As String) As Boolean
            Dim Menu As New CLS_NIVMEN00()
            With Menu
                .ConnectionString = ConnectionString
            End With
            Dim Table As Datatable = Menu.GetSimpleMenuTable()
            ' An empty or missing menu table skips the save and the function ends without a
            ' Return, so it yields False.
            If Not Table Is Nothing AndAlso Table.Rows.Count > 0 Then
                Dim SB As New StringBuilder
                For Each Row As DataRow In Table.Rows
                    ' Each row must have an "Id" column, whose value is formatted into the text as
                    ' {0}.
                    SB.AppendLine(String.Format("if not exists(select ID from dbPERMITMENU where (INICPW=@Initials) and (ID_ITEM={0})) " & _
                                            "begin " & _
                                            "     insert into dbPERMITMENU(INICPW,ID_ITEM,permiso) values(@Initials,{0},{1}) " & _
                                            "end else begin " & _
                                            "     update dbPERMITMENU set permiso = {1} where (INICPW=@Initials) and (ID_ITEM={0}) " & _
                                            "end", Row.Item("Id"), 1))
                Next
                CreateDataObject().ExecuteNonQuery(SB.ToString(), New String() {"@Initials"}, New Object() {If(Initials, String.Empty)})
                Return True
            End If
        End Function


        Public Function SavePositionMenuPermition(ByVal PositionCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
            Dim Query As String = String.Format("if not exists(select ID from dbPPOSITIONMENU where (CVEPUESS=@PositionCode) and (ID_ITEM={0})) " & _
                                                "begin " & _
                                                "     insert into dbPPOSITIONMENU(CVEPUESS,ID_ITEM,permiso) values(@PositionCode,{0},{1}) " & _
                                                "end else begin " & _
                                                "     update dbPPOSITIONMENU set permiso = {1} where (CVEPUESS=@PositionCode) and (ID_ITEM={0}) " & _
                                                "end", ItemId, IIf(Permition, 1, 0))
            ' Unlike the user save, this throws on a Nothing PositionCode because of Trim, and the
            ' stored code is trimmed.
            CreateDataObject().ExecuteNonQuery(Query, New String() {"@PositionCode"}, New Object() {PositionCode.Trim()})
            Return True
        End Function

        Public Function SaveGroupMenuPermition(ByVal GroupCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
            Dim Query As String = String.Format("if not exists(select ID from dbGROUPMENU where (GROUP_NAME=@GroupCode) and (ID_ITEM={0})) " & _
                                                "begin " & _
                                                "     insert into dbGROUPMENU(GROUP_NAME,ID_ITEM,permiso) values(@GroupCode,{0},{1}) " & _
                                                "end else begin " & _
                                                "     update dbGROUPMENU set permiso = {1} where (GROUP_NAME=@GroupCode) and (ID_ITEM={0}) " & _
                                                "end", ItemId, IIf(Permition, 1, 0))
            ' Trim throws on a Nothing GroupCode; the stored group name is trimmed.
            CreateDataObject().ExecuteNonQuery(Query, New String() {"@GroupCode"}, New Object() {GroupCode.Trim()})
            Return True
        End Function

        Public Function GetMenuPermitionsByUser(ByVal Initials As String) As DataTable
            Dim Query As String = "select * from dbPERMITMENU where INICPW=@Initials"
            ' The lookup trims Initials, but SaveMenuPermition stores the initials untrimmed, so
            ' rows saved with spaces around the initials do not match here.
            Return CreateDataObject().ExecuteDatatable(Query, New String() {"@Initials"}, New Object() {Initials.Trim()})
        End Function

        Public Function GetMenuPermitionByPositionCode(ByVal PositionCode As String) As DataTable
            Dim Query As String = "select * from dbPPOSITIONMENU where CVEPUESS=@PositionCode"
            Return CreateDataObject().ExecuteDatatable(Query, New String() {"@PositionCode"}, New Object() {PositionCode.Trim()})
        End Function

        Public Function GetMenuPermitionByGroupCode(ByVal GroupCode As String) As DataTable
            Dim Query As String = "select * from dbGROUPMENU where GROUP_NAME=@GroupCode"
            Return CreateDataObject().ExecuteDatatable(Query, New String() {"@GroupCode"}, New Object() {GroupCode.Trim()})
        End Function

        Public Function GetAllUserPermitions(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
            ' Each of the three queries aliases the same six columns. The user query fills
            ' ID_ITEM/permiso and sets the position and group pairs to -1 and bit 0.
            Dim Query As String = "select a.ID_ITEM,a.permiso,(-1) as ID_ITEM2, CONVERT(bit, 0) as permiso2, (-1) as ID_ITEM3,CONVERT(bit, 0) as permiso3 from dbPERMITMENU a where a.INICPW=@Initials"
            ' This first result also defines the schema into which the position and group rows are
            ' imported.
            Dim DataTable = CreateDataObject().ExecuteDatatable(Query, New String() {"@Initials"}, New Object() {If(Initials, String.Empty)})
            Query = "select (-1) as ID_ITEM,CONVERT(bit, 0) as permiso,a.ID_ITEM as ID_ITEM2,a.permiso as permiso2, (-1) as ID_ITEM3,CONVERT(bit, 0) as permiso3 from dbPPOSITIONMENU a where a.CVEPUESS=@PositionCode"
            Dim DataTable2 = CreateDataObject().ExecuteDatatable(Query, New String() {"@PositionCode"}, New Object() {If(PositionCode, String.Empty)})
            Dim DataTable3 As DataTable
            Dim GroupParamNames As New Generic.List(Of String)
            Dim GroupParamValues As New Generic.List(Of Object)
            ' With blank initials, group rows come from the single GroupCode argument; otherwise
            ' GroupCode is ignored and the user's own groups are used.
            If String.IsNullOrWhiteSpace(Initials) Then
                Query = "select (-1) as ID_ITEM,CONVERT(bit, 0) as permiso, (-1) as ID_ITEM2,CONVERT(bit, 0) as permiso2,a.ID_ITEM as ID_ITEM3,a.permiso as permiso3 from dbGroupMENU a where a.GROUP_NAME=@GroupCode"
                GroupParamNames.Add("@GroupCode")
                GroupParamValues.Add(If(GroupCode, String.Empty))
            Else
                Dim Usuario = CLS_USUARIO.GetUsuaurioByIniciales_(Initials)
                Dim GroupStr As String = "("
                For Each group As CLS_GROUP In Usuario.GroupsInfo
                    ' The names come from the running count, so two groups give
                    ' "(@Group0,@Group1)" once the trailing comma is trimmed.
                    Dim ParamName As String = "@Group" & GroupParamNames.Count.ToString()
                    GroupStr += ParamName & ","
                    GroupParamNames.Add(ParamName)
                    GroupParamValues.Add(If(group.Clave, String.Empty))
                Next
                GroupStr = GroupStr.TrimEnd(","c)
                GroupStr += ")"
                Query = String.Format("select (-1) as ID_ITEM,CONVERT(bit, 0) as permiso, (-1) as ID_ITEM2,CONVERT(bit, 0) as permiso2,a.ID_ITEM as ID_ITEM3,a.permiso as permiso3 from dbGroupMENU a WHERE a.GROUP_NAME IN {0}", GroupStr)
            End If

            ' A user in no group has no group permissions (an empty IN list is no valid SQL).
            If GroupParamNames.Count = 0 Then
                ' Clone copies only the schema, so no group rows are added.
                DataTable3 = DataTable.Clone()
            Else
                DataTable3 = CreateDataObject().ExecuteDatatable(Query, GroupParamNames.ToArray(), GroupParamValues.ToArray())
            End If
            ' ImportRow matches columns by name, so the position rows land in ID_ITEM2/permiso2
            ' with -1 and bit 0 in the other pairs. The 1-based loop reads row i - 1.
            For i As Integer = 1 To DataTable2.Rows.Count
                DataTable.ImportRow(DataTable2.Rows(i - 1))
            Next
            For i As Integer = 1 To DataTable3.Rows.Count
                DataTable.ImportRow(DataTable3.Rows(i - 1))
            Next
            ' Rows come out in source order: user rows, then position rows, then group rows.
            Return DataTable
        End Function
    End Class
End Namespace
