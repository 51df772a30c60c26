Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' Permissions on the items of a menu option (buttons, pages, fields ...), granted to groups: a row
''' of dbOPT_GRP_ITEM (users database) per group, item type and item code.
''' </summary>
Public Class CLS_ITEM_PERMITS

    Public Class CLS_ITEM_INFO
        Public Property Code As String
        ''' <summary>
        ''' Kind of item, as BOTON_PROCESO.
        ''' </summary>
        Public Property Type As String
        Public Property Description As String
        Public Property PageName As String
        Public Property Permit As Boolean
    End Class

    Public Property Items As New List(Of CLS_ITEM_INFO)

    ''' <summary>
    ''' True when the item with this code is permitted.
    ''' </summary>
    Public Function HasPermission(ByVal Code As String) As Boolean
        Return Items.Exists(Function(x) x.Permit AndAlso String.Equals(x.Code, Code, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Replaces the group's grants with the permitted items of the list.
    ''' </summary>
    Public Sub SavePermissions(ByVal GroupCode As String)
        Dim cs As String = [GLOBAL].CONFIG.PassConnectionString
        For Each itemType In Items.Select(Function(x) x.Type).Distinct.ToList
            SqlHelper.ExecuteNonQuery("DELETE FROM dbOPT_GRP_ITEM WHERE CVEGROUP = @Group AND TIPO = @Type",
                                      New Hashtable From {{"@Group", GroupCode}, {"@Type", itemType}}, cs, 30)
        Next
        For Each item In Items.Where(Function(x) x.Permit)
            SqlHelper.ExecuteNonQuery("INSERT INTO dbOPT_GRP_ITEM (CVEGROUP, TIPO, CLAVE) VALUES (@Group, @Type, @Code)",
                                      New Hashtable From {{"@Group", GroupCode}, {"@Type", item.Type}, {"@Code", item.Code}}, cs, 30)
        Next
    End Sub

    ''' <summary>
    ''' Items of the given type granted to the signed-in user through the groups linked to the menu
    ''' option.
    ''' </summary>
    Public Shared Function GetMenuOptionPermissions(ByVal ItemType As String, ByVal OptionKey As String) As CLS_ITEM_PERMITS
        Dim sql As String = "SELECT DISTINCT ITM.TIPO, ITM.CLAVE FROM dbOPT_GRP_ITEM ITM " &
                            "INNER JOIN dbOPT_GRP OPT ON OPT.CVEGROUP = ITM.CVEGROUP " &
                            "INNER JOIN dbGROUPS GRP ON GRP.GROUP_NAME = ITM.CVEGROUP " &
                            "INNER JOIN dbREL_GROUP_USER REL ON REL.GROUP_ID = GRP.ID " &
                            "INNER JOIN dbTABPASS USR ON USR.ID = REL.USER_ID " &
                            "WHERE ITM.TIPO = @Type AND OPT.CVEOPTION = @Option AND USR.LOGIN = @Login"
        Dim pars As New Hashtable From {{"@Type", ItemType}, {"@Option", OptionKey}, {"@Login", [GLOBAL].gUsuario.Login}}
        Dim result As New CLS_ITEM_PERMITS
        For Each row As DataRow In SqlHelper.ExecuteDatatable(sql, pars, [GLOBAL].CONFIG.PassConnectionString, 30).Rows
            result.Items.Add(New CLS_ITEM_INFO With {.Type = row("TIPO").ToString.Trim, .Code = row("CLAVE").ToString.Trim, .Permit = True})
        Next
        Return result
    End Function

    ''' <summary>
    ''' Every item granted to the group.
    ''' </summary>
    Public Shared Function GetMenuOptionGroupPermissions(ByVal GroupCode As String) As List(Of CLS_ITEM_INFO)
        Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT TIPO, CLAVE FROM dbOPT_GRP_ITEM WHERE CVEGROUP = @Group",
                                                         New Hashtable From {{"@Group", GroupCode}}, [GLOBAL].CONFIG.PassConnectionString, 30)
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) New CLS_ITEM_INFO With {.Type = r("TIPO").ToString.Trim, .Code = r("CLAVE").ToString.Trim, .Permit = True}).ToList
    End Function

End Class
End Namespace
