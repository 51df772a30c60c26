' Reads, builds and saves groups in the database named by CONFIG.CONN_STRING_PASS, and reads them
' from the corporate one. Rows become CLS_GROUP objects through GetEntityObject, which takes the
' name and description and leaves the schedule columns to ReadSchedule. Lookups by id or name also
' load the group's permissions for the configured system. Insert, Update and Delete take their
' parameters from Fields and key on the group name, except Insert, which learns the new id and
' then saves the permissions under it.
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' A group of users (dbGROUPS); users join it through dbREL_GROUP_USER. Clave is the group name.
''' </summary>
<Serializable()> Public Class CLS_GROUP
    Inherits CLS_ELEMENTO

    Public Property Clave As String = ""
    Public Property Descripcion As String = ""

    ''' <summary>
    ''' The methods ending in an underscore use the fixed connection string; the others take it as
    ''' an argument.
    ''' </summary>
    Public Shared Function GetAllGroups_() As DataTable
        Return GetAllGroups([GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function GetAllGroups(ByVal ConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbGROUPS ORDER BY GROUP_NAME", ConnectionString)
    End Function
    Public Shared Function GetAllRelations(ByVal ConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbREL_GROUP_USER", ConnectionString)
    End Function

    Public Shared Function GetGroupById_(ByVal Id As Integer) As CLS_GROUP
        Return GetGroup_("SELECT * FROM dbGROUPS WHERE ID = @Value", Id, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    Public Shared Function GetGroupByCode_(ByVal Code As String) As CLS_GROUP
        Return GetGroup_("SELECT * FROM dbGROUPS WHERE GROUP_NAME = @Value", Code, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    ''' <summary>
    ''' Reads a group from the corporate database with the given query.
    ''' </summary>
    Public Shared Function GetGroupDbMinetra(ByVal Sql As String) As CLS_GROUP
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
        ' Only the first row is used when the query matches several.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Return GetEntityObject(dt.Rows(0))
    End Function

    Private Shared Function GetGroup_(ByVal Sql As String, ByVal Value As Object, ByVal ConnectionString As String) As CLS_GROUP
        Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, New Hashtable From {{"@Value", Value}}, ConnectionString, 30)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
        Dim group As CLS_GROUP = GetEntityObject(dt.Rows(0))
        ' Permissions are loaded only when the system id is positive; otherwise the group keeps
        ' the empty CLS_PERMISOS the field starts with.
        Dim sistema As Integer = CLS_SISTEMA.GetSistemaId([GLOBAL].CONFIG.CLAVE_SISTEMA, ConnectionString)
        If sistema > 0 Then group.m_PERMISOS = CLS_PERMISOS.GetPermByGroupAndSystem_(sistema, group.ID)
        Return group
    End Function

    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_GROUP
        Dim group As New CLS_GROUP
        ' ID is read directly, so a row without it or with NULL there throws instead of
        ' defaulting.
        group.m_ID = CInt(Row("ID"))
        ' A missing or NULL column gives DBNull, whose ToString is an empty string, so Clave
        ' becomes "" rather than failing.
        group.Clave = Field(Row, "GROUP_NAME").ToString.Trim
        group.Descripcion = Field(Row, "GROUP_DESCRIPTION").ToString.Trim
        group.ReadSchedule(Row)
        Return group
    End Function

    ''' <summary>
    ''' Ids of the groups the user belongs to.
    ''' </summary>
    Public Shared Function GroupsIdsByUserId(ByVal UserId As Integer) As List(Of Integer)
        Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT GROUP_ID FROM dbREL_GROUP_USER WHERE USER_ID = @UserId",
                                                         New Hashtable From {{"@UserId", UserId}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' NULL group ids and repeats are dropped; rows 3, NULL, 3, 5 give the list 3, 5.
        Return dt.Rows.Cast(Of DataRow).Where(Function(r) Not IsDBNull(r(0))).Select(Function(r) CInt(r(0))).Distinct.ToList
    End Function

    Private Function Fields() As Hashtable
        ' Only the time part of the hours is sent, so 8:30 goes as "08:30:00". CREATE_USER is 0
        ' when no user is logged in.
        Return New Hashtable From {{"@GROUP_NAME", Clave}, {"@GROUP_DESCRIPTION", Descripcion}, {"@NIVEL", m_NIVEL},
                                   {"@DIAINI", m_DIAINI}, {"@DIAFIN", m_DIAFIN}, {"@DIAS", m_DIAS},
                                   {"@HORAINI", Format(m_HORAINI, "HH:mm:ss")}, {"@HORAFIN", Format(m_HORAFIN, "HH:mm:ss")},
                                   {"@CREATE_USER", If([GLOBAL].gUsuario Is Nothing, 0, [GLOBAL].gUsuario.ID)}}
    End Function

    ''' <summary>
    ''' Adds the group and its permissions; returns the new id.
    ''' </summary>
    Public Overridable Function Insert() As Integer
        Dim id As Object = SqlHelper.ExecuteScalar(
            "INSERT INTO dbGROUPS (GROUP_NAME,GROUP_DESCRIPTION,STATUS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN,CREATE_DATE,CREATE_USER) " &
            "VALUES (@GROUP_NAME,@GROUP_DESCRIPTION,0,@NIVEL,@DIAINI,@DIAFIN,@DIAS,@HORAINI,@HORAFIN,GETDATE(),@CREATE_USER); SELECT SCOPE_IDENTITY();",
            Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' With no id back, m_ID and the permissions are left untouched.
        If id Is Nothing OrElse IsDBNull(id) Then Return 0
        m_ID = CInt(id)
        ' Permissions are keyed by the group id, so they can only be saved after the insert has
        ' returned it.
        m_PERMISOS.SetPermGroup_(m_ID)
        Return m_ID
    End Function
    ''' <summary>
    ''' Saves the group found by its name and its permissions; returns the rows changed.
    ''' </summary>
    Public Overridable Function Update() As Integer
        Dim rows As Integer = SqlHelper.ExecuteNonQuery(
            "UPDATE dbGROUPS SET GROUP_DESCRIPTION=@GROUP_DESCRIPTION, NIVEL=@NIVEL, DIAINI=@DIAINI, DIAFIN=@DIAFIN, DIAS=@DIAS, " &
            "HORAINI=@HORAINI, HORAFIN=@HORAFIN WHERE GROUP_NAME=@GROUP_NAME", Fields(), [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' Permissions are saved under m_ID only when a row with this name was found, and the name
        ' itself is never changed.
        If rows > 0 Then m_PERMISOS.SetPermGroup_(m_ID)
        Return rows
    End Function
    ''' <summary>
    ''' Removes the group with the given name and its user links; returns the groups removed.
    ''' </summary>
    Public Overridable Function Delete(ByVal Code As String) As Integer
        ' The links are deleted first because their subquery finds the group ids through dbGROUPS,
        ' which still holds the rows at that point.
        Return SqlHelper.ExecuteNonQuery("DELETE FROM dbREL_GROUP_USER WHERE GROUP_ID IN (SELECT ID FROM dbGROUPS WHERE GROUP_NAME = @Code); " &
                                         "DELETE FROM dbGROUPS WHERE GROUP_NAME = @Code;",
                                         New Hashtable From {{"@Code", Code}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
    End Function

End Class
End Namespace
