' Holds one set of numbered permission flags for a user, position or group in a system, and moves
' that set to and from the database through SqlHelper using SQL text built by concatenation. The
' save methods Save, SetPermisosPuesto_, SetPermGroup_ and SaveMenuOptionPermission first delete
' the owner's rows for the current Sistema and then insert one row per set flag, so Sistema must
' be set before saving. Most loaders build a new instance. The older loaders set flags from
' dbTABPERMIT, dbROLPERMIT or dbGROUPPERMIT rows, while GetPermissions and
' GetMenuOptionPermissions join the DBPERMISOS catalog and set each listed flag to its ENABLED
' bit. GetGlobalPermissions chooses between the menu-option grants and the combined user, position
' and group grants. String values pass through SqlText before being placed inside quotes.
Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.EVRERA.DataAccess
Namespace Classes
<Serializable()> Public Class CLS_PERMISOS
    ''' <summary>
    ''' Bounds 0 to 100 give 101 flags. Save and SavePermisos walk all of them; the position, group
    ''' and menu option saves walk only 0 to 99, so through them flag 100 is never written.
    ''' </summary>
    Private _PERMIT(100) As Boolean
    ''' <summary>
    ''' Text key of the system the flags belong to, used in the CVESIST filters when saving. The
    ''' loaders here store the numeric system id in it through implicit conversion, and
    ''' SaveMenuOptionPermission reads it back with CInt, so it must hold a number before that call.
    ''' </summary>
    Private _SISTEMA As String
    ''' <summary>
    ''' Numeric system id resolved from a system code by GetPermissions, GetMenuOptionPermissions
    ''' and GetMenuOptionGroupPermissions. A value of zero or less makes those methods return the
    ''' instance with every flag False. Copy does not carry it over.
    ''' </summary>
    Private _IDSIST as Integer
    ''' <summary>
    ''' Default property, so perms(3) reads or writes flag 3 directly. An index outside 0 to 100
    ''' raises IndexOutOfRangeException; HasPermission turns that case into False.
    ''' </summary>
    Default Public Property Permit(ByVal Index As Integer) As Boolean
        Get
            Return _PERMIT(Index)
        End Get
        Set(ByVal Value As Boolean)
            _PERMIT(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' The same flags by name, as perms.Item(5).
    ''' </summary>
    Public ReadOnly Property Item(ByVal Index As Integer) As Boolean
        Get
            Return _PERMIT(Index)
        End Get
    End Property
    ''' <summary>
    ''' Standard permissions of a capture screen, numbered as Permissions.
    ''' </summary>
    Public Enum ePermission
        ''' <summary>
        ''' These values index the flag array, so perms(ePermission.Edit) reads flag 1.
        ''' </summary>
        Add = 0
        Edit = 1
        Delete = 2
        View = 3
    End Enum
    ''' <summary>
    ''' Permission that shows the export and print buttons of a report.
    ''' </summary>
    Public Enum Security
        HasReports = 4
    End Enum
    Public Property Sistema() As String
        Get
            Return _SISTEMA
        End Get
        Set(ByVal Value As String)
            _SISTEMA = Value
        End Set
    End Property

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal: it's becomes
    ''' it''s. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return Nothing
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Overload that also changes this instance's Sistema before saving, so the new key stays on
    ''' the object after the call.
    ''' </summary>
    Public Function Save(ByVal UserID As Integer, cSistema as String) as Integer
        _SISTEMA = cSistema
        Return Save(UserID)
    End Function
    ''' <summary>
    ''' Replaces the user's rows in dbTABPERMIT for the current Sistema with one DELETE and then one
    ''' INSERT per set flag. Example: flags 0 and 3 set for user 7 give the delete followed by rows
    ''' (7, Sistema, 0) and (7, Sistema, 3). The return value is the result of the last statement
    ''' run, so with no flags set it is the delete's result. Each statement is a separate call, so
    ''' an error midway leaves the earlier statements applied. Errors are shown in a message box and
    ''' 0 is returned.
    ''' </summary>
    Public Function Save(ByVal UserID As Integer) As Integer
        Try
            Dim mSQL As String
            Dim mResult As Integer
            Dim mI As Integer
            ' The delete comes first so that flags cleared on the object are also cleared in the
            ' table; without it the inserts would only ever add rows.
            mSQL = "DELETE FROM dbTABPERMIT WHERE CVESIST='" & SqlText(Sistema) & "' AND CVEUSER=" & UserID.ToString & ";"
            mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
            For mI = 0 To 100
                If _PERMIT(mI) = True Then
                    mSQL = "INSERT INTO dbTABPERMIT (CVEUSER,CVESIST,PERMISO) VALUES (" & UserID.ToString & ",'" & SqlText(Sistema) & "'," & mI.ToString & ")"
                    mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
                End If
            Next
            Return mResult
        Catch ex As Exception
            MessageBox.Show("Error 101:" & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Removes the user's rows in dbTABPERMIT for every system, not just Sistema. On an error it
    ''' shows the message and falls through to End Function, which returns 0.
    ''' </summary>
    Public Function DeleteByUser(ByVal UserId As Integer) As Integer
        Try
            Dim mSQL As String
            Dim mResult As Integer
            mSQL = "DELETE FROM dbTABPERMIT WHERE CVEUSER=" & UserId.ToString & ";"
            mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
            Return mResult
        Catch ex As Exception
            MessageBox.Show("DeleteByUser: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same delete-then-insert pattern as Save, keyed by position in dbROLPERMIT.
    ''' </summary>
    Public Function SetPermisosPuesto_(ByVal PuestoID As Integer) As Integer
        Try
            Dim mSQL As String
            Dim mResult As Integer
            Dim mI As Integer
            mSQL = "DELETE FROM dbROLPERMIT WHERE CVESIST='" & SqlText(Sistema) & "' AND CVEPUES=" & PuestoID.ToString & ";"
            mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)

            For mI = 0 To 99
                If _PERMIT(mI) = True Then
                    mSQL = "INSERT INTO dbROLPERMIT (CVEPUES,CVESIST,PERMISO) VALUES (" & PuestoID.ToString & ",'" & SqlText(Sistema) & "'," & CStr(mI) & ")"
                    mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
                End If
            Next
            Return mResult
        Catch ex As Exception
            MessageBox.Show("SetPermisosPuesto_: " & ex.Message)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Same delete-then-insert pattern, keyed by GROUP_ID in dbGROUPPERMIT.
    ''' </summary>
    Public Function SetPermGroup_(ByVal GroupID As Integer) As Integer
        Try
            Dim mSQL As String
            Dim mResult As Integer
            Dim mI As Integer
            mSQL = "DELETE FROM dbGROUPPERMIT WHERE CVESIST='" & SqlText(Sistema) & "' AND GROUP_ID=" & GroupID.ToString & ";"
            mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)

            For mI = 0 To 99
                If _PERMIT(mI) = True Then
                    mSQL = "INSERT INTO dbGROUPPERMIT (GROUP_ID,CVESIST,PERMISO) VALUES (" & GroupID.ToString & ",'" & SqlText(Sistema) & "'," & CStr(mI) & ")"
                    mResult = SqlHelper.ExecuteNonQuery(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
                End If
            Next
            Return mResult
        Catch ex As Exception
            MessageBox.Show("SetPermGroup_: " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds a new instance with the same Sistema and a flag-by-flag copy, so later changes to
    ''' either object leave the other alone. Returns Nothing if the copy fails.
    ''' </summary>
    Public Function Copy() As CLS_PERMISOS
        Dim R As CLS_PERMISOS = Nothing
        Try

            Dim mPERM As New CLS_PERMISOS
            Dim mI As Integer
            mPERM.Sistema = Me.Sistema
            For mI = 0 To 100
                mPERM.Permit(mI) = Me.Permit(mI)
            Next
            R = mPERM
        Catch ex As Exception
            MessageBox.Show("Error 107:" & ex.Message)
        End Try
        Return R
    End Function

    ''' <summary>
    ''' Same as Save, but runs against the connection string passed in instead of the configured
    ''' one.
    ''' </summary>
    Public Function SavePermisos(ByVal UserID As Integer, ByVal ConexionStringsP As String) As Integer
        Try
            Dim mSQL As String
            Dim mResult As Integer
            Dim mI As Integer
            mSQL = "DELETE FROM dbTABPERMIT WHERE CVESIST='" & SqlText(Sistema) & "' AND CVEUSER=" & UserID.ToString & ";"
            mResult = SqlHelper.ExecuteNonQuery(mSQL, ConexionStringsP)
            For mI = 0 To 100
                If _PERMIT(mI) = True Then
                    mSQL = "INSERT INTO dbTABPERMIT (CVEUSER,CVESIST,PERMISO) VALUES (" & UserID.ToString & ",'" & SqlText(Sistema) & "'," & mI.ToString & ")"
                    mResult = SqlHelper.ExecuteNonQuery(mSQL, ConexionStringsP)
                End If
            Next
            Return mResult
        Catch ex As Exception
            MessageBox.Show("Error 101:" & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads a flag without throwing: an index outside 0 to 100 gives False instead of an
    ''' exception.
    ''' </summary>
    Public Function HasPermission(ByVal Permission As Integer) As Boolean
        Try
            Return Permit(Permission)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Links an option to a group in DBOPT_GRP and replaces that group's DBOPT_GRP_PERMIT rows for
    ''' this system, all in one batch sent through a single ExecuteNonQuery call. The permit rows
    ''' are keyed by group and system, not by option. Saving for one option therefore also replaces
    ''' what the group holds for any other option of the same system.
    ''' </summary>
    Public Function SaveMenuOptionPermission(ByVal OptionKey As String, ByVal GroupCode As String) As Integer
        Try
            ' DBOPT_GRP_PERMIT stores the system code rather than its id, so the numeric Sistema
            ' is turned back into the code. A non-numeric Sistema makes CInt throw, and that error
            ' is rewrapped below.
            Dim ClaveSistema = CLS_SISTEMA.GetClaveSistema(CInt(Sistema))
            If String.IsNullOrWhiteSpace(ClaveSistema) Then
                ' Returning Nothing from an Integer function gives 0, so a system without a code
                ' saves nothing and reports 0.
                Return Nothing
            End If

            Dim sqlGroup As New StringBuilder()
            ' This delete removes only the link for this option and group, while the next one
            ' clears every permit the group has for the system.
            sqlGroup.AppendFormat("DELETE FROM DBOPT_GRP WHERE CVEOPTION = '{0}' AND CVEGROUP = '{1}'; {2}", SqlText(OptionKey), SqlText(GroupCode), Environment.NewLine)
            sqlGroup.AppendFormat("DELETE FROM dbOPT_GRP_PERMIT WHERE CVEGROUP = '{0}' AND CVESYSTEM = '{1}'; {2}", SqlText(GroupCode), SqlText(ClaveSistema), Environment.NewLine)
            sqlGroup.AppendFormat("INSERT INTO DBOPT_GRP(CVEOPTION, CVEGROUP) VALUES ('{0}','{1}');{2}", SqlText(OptionKey), SqlText(GroupCode), Environment.NewLine)

            Dim Groups As New StringBuilder()

            ' Builds the VALUES list of a single multi-row INSERT. Example: flags 0 and 3 with
            ' group G and code S give ('G', 'S', 0), then a comma, a line break and ('G', 'S', 3).
            For i = 0 To 99
                If Permit(i) Then
                    ' A non-blank builder means a tuple was already added, so a separator goes
                    ' before the next one.
                    If Not String.IsNullOrWhiteSpace(Groups.ToString()) Then
                        Groups.AppendFormat(", {0}", Environment.NewLine)
                    End If

                    Groups.AppendFormat("('{0}', '{1}', {2})", SqlText(GroupCode), SqlText(ClaveSistema), i.ToString())
                End If
            Next

            ' With no flags set the INSERT is left out, because an empty VALUES list would not be
            ' valid SQL. The group then keeps the option link but has no permits for the system.
            If Not String.IsNullOrWhiteSpace(Groups.ToString()) Then
                sqlGroup.AppendLine("INSERT INTO DBOPT_GRP_PERMIT(CVEGROUP, CVESYSTEM, PERMIT) VALUES ")
                sqlGroup.Append(Groups.ToString())
            End If

            Return SqlHelper.ExecuteNonQuery(sqlGroup.ToString(), [GLOBAL].CONFIG.CONN_STRING_PASS)

        Catch ex As Exception
            ' The new exception carries only the message, prefixed with the method name, and not
            ' the original exception.
            Throw New Exception(String.Format("SaveMenuOptionPermission: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns the catalog rows of one permission in a system from dbPERMISOS. If the query fails,
    ''' it shows a message and returns Nothing.
    ''' </summary>
    Public Shared Function GetPermitById_(ByVal PermitId As Integer, nIDSIST As Integer) As DataTable
        Dim R As DataTable = Nothing
        Try
            Dim mSQL As String
            mSQL = "SELECT * FROM dbPERMISOS WHERE CVESIST=" & nIDSIST.ToString & " and permiso=" & PermitId & ";"
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
            R = dt
        Catch ex As Exception
            MessageBox.Show("Error en GetPermitById_:" & ex.Message)
        End Try
        Return R
    End Function

    ''' <summary>
    ''' Catalog of every permission defined for a system; errors reach the caller.
    ''' </summary>
    Public Shared Function GetAllPermisosBySystem_(ByVal nIDSIST As Integer) As DataTable
        Dim mSQL As String
        mSQL = "SELECT * FROM dbPERMISOS WHERE CVESIST=" & nIDSIST.ToString & ";"
        Return SqlHelper.ExecuteDatatable(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function

    ''' <summary>
    ''' Every row in dbTABPERMIT for the user, across all systems.
    ''' </summary>
    Public Shared Function GetAllPermisosByUser_(ByVal nIDUSER As Integer) As DataTable
        Dim mSQL As String
        mSQL = "SELECT * FROM dbTABPERMIT WHERE CVEUSER=" & nIDUSER.ToString & ";"
        Return SqlHelper.ExecuteDatatable(mSQL, [GLOBAL].CONFIG.CONN_STRING_PASS)
    End Function
    ''' <summary>
    ''' Builds one instance as the union of the user's own grants, the position's grants and the
    ''' grants of each group that CLS_GROUP.GroupsIdsByUserId returns. GetPermits_ only sets flags
    ''' to True, so a grant from any source stays on. Example: the user grants 0, the position
    ''' grants 3 and a group grants 0 and 5, which gives flags 0, 3 and 5. Each query catches its
    ''' own error, so a failing source is skipped after its message is shown.
    ''' </summary>
    Public Shared Function GetAllPerms_(ByVal nIDSIST As Integer, ByVal nIDUSER As Integer, ByVal PositionId As Integer, ByVal GroupId As Integer) As CLS_PERMISOS
        Dim mSQL As String
        Dim Permit As New CLS_PERMISOS
        mSQL = "SELECT * FROM dbTABPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND CVEUSER=" & nIDUSER.ToString & ";"
        GetPermits_(mSQL, nIDSIST, Permit)
        mSQL = "SELECT * FROM dbROLPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND CVEPUES=" & PositionId & ";"
        GetPermits_(mSQL, nIDSIST, Permit)
        Dim GroupIds = CLS_GROUP.GroupsIdsByUserId(nIDUSER)
        ' With no group list, only the user and position grants apply.
        If GroupIds IsNot Nothing Then
            For Each mGroupId In GroupIds
                mSQL = "SELECT * FROM dbGroupPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND GROUP_ID=" & mGroupId & ";"
                GetPermits_(mSQL, nIDSIST, Permit)
            Next
        End If
        Return Permit
    End Function

    ''' <summary>
    ''' Flags granted directly to the user in this system, with nothing from position or groups.
    ''' </summary>
    Public Shared Function GetPermisosByUserAndSystem_(ByVal nIDSIST As Integer, ByVal nIDUSER As Integer) As CLS_PERMISOS
        Dim mSQL As String
        mSQL = "SELECT * FROM dbTABPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND CVEUSER=" & nIDUSER.ToString & ";"
        Return GetPermisos_(mSQL, nIDSIST)
    End Function
    Public Shared Function GetPermisosByPuestoAndSystem_(ByVal nIDSIST As Integer, ByVal nID_PUES As Integer) As CLS_PERMISOS
        Dim mSQL As String
        mSQL = "SELECT * FROM dbROLPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND CVEPUES=" & nID_PUES.ToString & ";"
        Return GetPermisos_(mSQL, nIDSIST)
    End Function
    Public Shared Function GetPermByGroupAndSystem_(ByVal nIDSIST As Integer, ByVal GroupId As Integer) As CLS_PERMISOS
        Dim mSQL As String
        mSQL = "SELECT * FROM dbGROUPPERMIT WHERE CVESIST=" & nIDSIST.ToString & " AND GROUP_ID=" & GroupId.ToString & ";"
        Return GetPermisos_(mSQL, nIDSIST)
    End Function

    ''' <summary>
    ''' Runs the query and sets one flag per row's PERMISO; flags without a row stay False. Sistema
    ''' receives the system id as text. A PERMISO outside 0 to 100, or a query error, is not caught
    ''' here and reaches the caller.
    ''' </summary>
    Private Shared Function GetPermisos_(ByVal sql As String, ByVal nIDSIST As Integer) As CLS_PERMISOS
        Dim tbl As DataTable = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_PASS)
        Dim Permit As New CLS_PERMISOS
        Permit.Sistema = nIDSIST
        If tbl IsNot Nothing Then
            For Each dr As DataRow In tbl.Rows
                Permit.Permit(CInt(dr("PERMISO"))) = True
            Next
        End If
        Return Permit
    End Function
    ''' <summary>
    ''' Adds the rows' PERMISO flags to the given instance without clearing the flags it already
    ''' holds, which is what lets GetAllPerms_ merge several sources. Errors are shown in a message
    ''' box, and the instance keeps whatever was set before the error.
    ''' </summary>
    Private Shared Sub GetPermits_(ByVal sql As String, ByVal nIDSIST As Integer, ByRef mPermit As CLS_PERMISOS)
        Try
            Dim tbl As DataTable = SqlHelper.ExecuteDatatable(sql, [GLOBAL].CONFIG.CONN_STRING_PASS)
            mPermit.Sistema = nIDSIST
            If tbl IsNot Nothing Then
                For Each dr As DataRow In tbl.Rows
                    mPermit.Permit(CInt(dr("PERMISO"))) = True
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en GetPermits_: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene los permisos globáles de un usuario en un sistema
    ''' </summary>
    Public Shared Function GetGlobalPermissions(ByVal SystemCode As String) As CLS_PERMISOS
        ' Uses the logged-in user's login and the configured connection string, with no menu
        ' option.
        Return GetGlobalPermissions([GLOBAL].gUsuario.Login, SystemCode, Nothing, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos globales o por opción de menú (si son utilizados)
    ''' </summary>
    ''' <param name="SystemCode">Clave del sistema</param>
    ''' <param name="OptionKey">Cadena o clave de la opción del menú</param>
    Public Shared Function GetGlobalPermissions(ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
        Return GetGlobalPermissions([GLOBAL].gUsuario.Login, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos globales o por opción de menú (si son utilizados)
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="SystemCode">Clave del sistema</param>
    ''' <param name="OptionKey">Cadena o clave de la opción del menú</param>
    Public Shared Function GetGlobalPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
        Return GetGlobalPermissions(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos globales o por opción de menú (si son utilizados)
    ''' </summary>
    Public Shared Function GetGlobalPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As CLS_PERMISOS
        ' Menu-option grants are used only when an option key is given and one of the user's
        ' groups is linked to that option. Otherwise the combined user, position and group grants
        ' apply.
        Dim Permissions As CLS_PERMISOS = Nothing
        If Not String.IsNullOrWhiteSpace(OptionKey) AndAlso UseMenuOptionPermissions(UserLogin, OptionKey, PassConnectionString) Then
            Permissions = GetMenuOptionPermissions(UserLogin, SystemCode, OptionKey, PassConnectionString)
        Else
            Permissions = GetPermissions(UserLogin, SystemCode, PassConnectionString)
        End If

        ' Makes sure callers get an instance even if the chosen loader returns Nothing.
        If Permissions Is Nothing Then
            Permissions = New CLS_PERMISOS
        End If

        Return Permissions
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissions(ByVal SystemCode As String) As CLS_PERMISOS
        Return GetPermissions([GLOBAL].gUsuario.Login, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissions(ByVal UserLogin As String, ByVal SystemCode As String) As CLS_PERMISOS
        Return GetPermissions(UserLogin, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As CLS_PERMISOS
        ' Unlike the older loaders, each DBPERMISOS catalog row for the system sets its flag to
        ' the row's ENABLED bit. Catalog permissions that are not granted are set False
        ' explicitly, and flags outside the catalog stay False. An unknown system code gives an id
        ' of zero or less and an empty instance.
        Dim Permissions As New CLS_PERMISOS()

        Permissions._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
        If Permissions._IDSIST > 0 Then
            ' Stores the numeric id as text in Sistema, which matches what the save methods write
            ' to CVESIST.
            Permissions._SISTEMA = Permissions._IDSIST

            Dim Perms = GetPermissionsTable(UserLogin, SystemCode, PassConnectionString)
            If Perms IsNot Nothing Then
                For Each pr As DataRow In Perms.Rows
                    ' CInt of PERMISO gives the flag index; a value above 100 throws here and is
                    ' not caught.
                    Permissions.Permit(CInt(pr("PERMISO"))) = CBool(pr("ENABLED"))
                Next
            End If
        End If

        Return Permissions
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissionsTable(ByVal SystemCode As String) As DataTable
        Return GetPermissionsTable([GLOBAL].gUsuario.Login, SystemCode)
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String) As DataTable
        Return GetPermissionsTable(UserLogin, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos totales de un usuario en un sistema.
    ''' </summary>
    Public Shared Function GetPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As DataTable
        ' Sends one batch that does four things: it resolves the login to a user id and position,
        ' resolves the code to the system id, gathers the user, position and group grants into
        ' #TMP, and returns the system's catalog with an ENABLED bit. An unknown login leaves
        ' @USERID and @PUESTOID at 0, and the grant queries then look for id 0. Example: with
        ' catalog entries 0 to 3, a user grant of 0 and a position grant of 3, rows 0 and 3 come
        ' back enabled and rows 1 and 2 disabled.
        Dim sqlQuery As New StringBuilder
        sqlQuery.AppendLine("DECLARE @USERID INTEGER; SET @USERID = 0;")
        sqlQuery.AppendLine("DECLARE @PUESTOID INTEGER; SET @PUESTOID = 0;")
        sqlQuery.AppendFormat("SELECT @USERID=ID, @PUESTOID=PUESTO FROM DBTABPASS WHERE [LOGIN] = '{0}';{1}", SqlText(UserLogin), Environment.NewLine)
        sqlQuery.AppendLine("DECLARE @SISTEMAID INTEGER; SET @SISTEMAID = 0;")
        sqlQuery.AppendFormat("SELECT @SISTEMAID=ID FROM DBCONSIS99 WHERE CVESIS99 = '{0}';{1}", SqlText(SystemCode), Environment.NewLine)
        sqlQuery.AppendLine("SELECT PERMISO AS PERMIT INTO #TMP FROM DBTABPERMIT WHERE CVESIST = @SISTEMAID AND CVEUSER = @USERID")
        ' UNION drops duplicates, so a permission granted by several sources appears only once in
        ' #TMP.
        sqlQuery.AppendLine("UNION")
        sqlQuery.AppendLine("SELECT PERMISO AS PERMIT FROM DBROLPERMIT WHERE CVESIST = @SISTEMAID AND CVEPUES = @PUESTOID")
        sqlQuery.AppendLine("UNION")
        ' Group grants come through the DBREL_GROUP_USER rows whose USER_ID is this user.
        sqlQuery.AppendLine("SELECT GPERM.PERMISO AS PERMIT FROM DBGROUPPERMIT GPERM LEFT OUTER JOIN DBREL_GROUP_USER GUSER ON GPERM.GROUP_ID = GUSER.GROUP_ID WHERE GPERM.CVESIST = @SISTEMAID AND GUSER.[USER_ID] = @USERID GROUP BY GPERM.PERMISO;")
        ' The LEFT OUTER JOIN keeps every catalog row, and a missing #TMP match gives ENABLED 0.
        sqlQuery.AppendLine("SELECT PERMS.*, CAST(CASE WHEN TMP.PERMIT IS NULL THEN 0 ELSE 1 END AS BIT) AS [ENABLED] FROM DBPERMISOS PERMS LEFT OUTER JOIN #TMP TMP ON PERMS.PERMISO = TMP.PERMIT WHERE PERMS.CVESIST = @SISTEMAID;")
        ' Dropping the temporary table at the end lets the same batch run again on the same
        ' session without a name clash.
        sqlQuery.AppendLine("DROP TABLE #TMP;")

        Return SqlHelper.ExecuteDatatable(sqlQuery.ToString(), PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos de una opción especifica de menu para un sistema
    ''' </summary>
    Public Shared Function GetMenuOptionPermissions(ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
        Return GetMenuOptionPermissions([GLOBAL].gUsuario.Login, SystemCode, OptionKey)
    End Function

    ''' <summary>
    ''' Obtiene los permisos de una opción especifica de menu para un sistema
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="SystemCode">Clave del sistema</param>
    ''' <param name="OptionKey">Clave de la opción de menú</param>
    Public Shared Function GetMenuOptionPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String) As CLS_PERMISOS
        Return GetMenuOptionPermissions(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos de una opción especifica de menu para un sistema
    ''' </summary>
    ''' <param name="UserLogin">Login del usuario</param>
    ''' <param name="SystemCode">Clave del sistema</param>
    ''' <param name="OptionKey">Clave de la opción de menú</param>
    Public Shared Function GetMenuOptionPermissions(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As CLS_PERMISOS
        ' Same shape as GetPermissions, but the ENABLED bits come from
        ' GetMenuOptionPermissionsTable. Only grants made to the user's groups for this option
        ' count; user and position grants are ignored.
        Dim Permissions As New CLS_PERMISOS()

        Permissions._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
        If Permissions._IDSIST > 0 Then
            Permissions._SISTEMA = Permissions._IDSIST

            Dim Perms As DataTable = GetMenuOptionPermissionsTable(UserLogin, SystemCode, OptionKey, PassConnectionString)
            If Perms IsNot Nothing Then
                For Each pr As DataRow In Perms.Rows
                    Permissions.Permit(CInt(pr("PERMISO"))) = CBool(pr("ENABLED"))
                Next
            End If
        End If

        Return Permissions
    End Function

    ''' <summary>
    ''' Obtienes los permisos de una opción de menú
    ''' </summary>
    Public Shared Function GetMenuOptionPermissionsTable(ByVal SystemCode As String, ByVal OptionKey As String)
        Return GetMenuOptionPermissionsTable([GLOBAL].gUsuario.Login, SystemCode, OptionKey)
    End Function

    ''' <summary>
    ''' Obtienes los permisos de una opción de menú
    ''' </summary>
    Public Shared Function GetMenuOptionPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String)
        Return GetMenuOptionPermissionsTable(UserLogin, SystemCode, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtienes los permisos de una opción de menú
    ''' </summary>
    Public Shared Function GetMenuOptionPermissionsTable(ByVal UserLogin As String, ByVal SystemCode As String, ByVal OptionKey As String, ByVal PassConnectionString As String)
        ' Chains four steps: the user id, the names of the user's groups, those groups that
        ' DBOPT_GRP links to the option, and their DBOPT_GRP_PERMIT permits for the system code.
        ' It then marks those permits on the system's DBPERMISOS catalog. Groups match by
        ' GROUP_NAME against CVEGROUP, so a group's links follow its name. Example: the user is in
        ' groups A and B, only A is linked to the option, and A has permits 1 and 2, so catalog
        ' rows 1 and 2 come back enabled.
        Try
            Dim sql As New StringBuilder
            sql.AppendLine(String.Format("DECLARE @LOGIN AS NVARCHAR(50) = '{0}';", SqlText(UserLogin)))
            sql.AppendLine(String.Format("DECLARE @SYSTEM AS NVARCHAR(50) = '{0}';", SqlText(SystemCode)))
            sql.AppendLine(String.Format("DECLARE @CVEOPTION AS NVARCHAR(50) = '{0}';", SqlText(OptionKey)))
            sql.AppendLine("DECLARE @USERID INTEGER; SET @USERID = 0;")
            sql.AppendLine("SELECT @USERID=ID FROM DBTABPASS WHERE [LOGIN] = @LOGIN;")
            sql.AppendLine("SELECT GROUP_NAME INTO #USR_GRP FROM DBGROUPS GRP INNER JOIN DBREL_GROUP_USER REL ON  GRP.ID = REL.GROUP_ID WHERE REL.[USER_ID] = @USERID;")
            sql.AppendLine("SELECT OPTGRP.CVEGROUP INTO #OPT_GRP FROM #USR_GRP USRGRP INNER JOIN DBOPT_GRP OPTGRP ON OPTGRP.CVEGROUP = USRGRP.GROUP_NAME WHERE OPTGRP.CVEOPTION = @CVEOPTION;")
            ' GROUP BY collapses a permit given by several of the user's groups into one row, so
            ' the final join does not repeat catalog rows.
            sql.AppendLine("SELECT PERMS.PERMIT INTO #OPT_PERMS FROM DBOPT_GRP_PERMIT PERMS INNER JOIN #OPT_GRP GRP ON GRP.CVEGROUP = PERMS.CVEGROUP WHERE CVESYSTEM = @SYSTEM GROUP BY PERMS.PERMIT;")
            sql.AppendLine("DECLARE @SYSTEMID INTEGER; SET @SYSTEMID = 0;")
            ' DBOPT_GRP_PERMIT is filtered by the code while the catalog is keyed by the numeric
            ' id, so both values are needed.
            sql.AppendLine("SELECT @SYSTEMID=ID FROM DBCONSIS99 WHERE CVESIS99 = @SYSTEM;")
            sql.AppendLine("SELECT PERMS.*, CAST(CASE WHEN OPTP.PERMIT IS NULL THEN 0 ELSE 1 END AS BIT) AS [ENABLED] FROM DBPERMISOS PERMS LEFT OUTER JOIN #OPT_PERMS OPTP ON PERMS.PERMISO = OPTP.PERMIT WHERE PERMS.CVESIST = @SYSTEMID;")
            sql.AppendLine("DROP TABLE #USR_GRP;")
            sql.AppendLine("DROP TABLE #OPT_GRP;")
            sql.AppendLine("DROP TABLE #OPT_PERMS;")

            Return SqlHelper.ExecuteDatatable(sql.ToString(), PassConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("GetMenuOptionPermissionsTable: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene los permisos de un modulo del menú para el grupo.
    ''' </summary>
    ''' <param name="GroupCode">Codigo del grupo</param>
    ''' <param name="SystemCode">Codigo del sistema</param>
    Public Shared Function GetMenuOptionGroupPermissions(ByVal GroupCode As String, ByVal SystemCode As String) As CLS_PERMISOS
        Return GetMenuOptionGroupPermissions(GroupCode, SystemCode, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los permisos de un modulo del menú para el grupo.
    ''' </summary>
    ''' <param name="GroupCode">Codigo del grupo</param>
    ''' <param name="SystemCode">Codigo del sistema</param>
    ''' <param name="PassConnectionString">Cadena de conexión a la base de datos</param>
    Public Shared Function GetMenuOptionGroupPermissions(ByVal GroupCode As String, ByVal SystemCode As String, ByVal PassConnectionString As String) As CLS_PERMISOS
        ' Loads one group's DBOPT_GRP_PERMIT flags for a system code regardless of option, which
        ' mirrors what SaveMenuOptionPermission writes. Only granted flags are set, and an unknown
        ' system gives an empty instance.
        Try
            Dim Permissions As New CLS_PERMISOS()

            Permissions._IDSIST = CLS_SISTEMA.GetSistemaId(SystemCode, PassConnectionString)
            If Permissions._IDSIST > 0 Then
                Permissions._SISTEMA = Permissions._IDSIST

                Dim sqlQuery As New StringBuilder
                sqlQuery.AppendFormat("SELECT PERMIT FROM DBOPT_GRP_PERMIT WHERE CVEGROUP = '{0}' AND CVESYSTEM = '{1}'", SqlText(GroupCode), SqlText(SystemCode))

                Dim tbl = SqlHelper.ExecuteDatatable(sqlQuery.ToString(), PassConnectionString)
                If tbl IsNot Nothing Then
                    For Each dr As DataRow In tbl.Rows
                        Permissions.Permit(CInt(dr("PERMIT"))) = True
                    Next
                End If
            End If

            Return Permissions
        Catch ex As Exception
            Throw New Exception(String.Format("GetMenuOptionGroupPermissions: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Determina si un usuario usa permisos por opción de menú
    ''' </summary>
    Public Shared Function UseMenuOptionPermissions(ByVal OptionKey As String) As Boolean
        Return UseMenuOptionPermissions([GLOBAL].gUsuario.Login, OptionKey)
    End Function

    ''' <summary>
    ''' Determina si un usuario usa permisos por opción de menú
    ''' </summary>
    Public Shared Function UseMenuOptionPermissions(ByVal UserLogin As String, ByVal OptionKey As String) As Boolean
        Return UseMenuOptionPermissions(UserLogin, OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Determina si un usuario usa permisos por opción de menú
    ''' </summary>
    Public Shared Function UseMenuOptionPermissions(ByVal UserLogin As String, ByVal OptionKey As String, ByVal PassConnectionString As String) As Boolean
        ' Returns True when any of the user's groups, matched by name, is linked to the option in
        ' DBOPT_GRP. The BIT scalar from the batch is converted to Boolean on return. A login with
        ' no user row leaves @USERID at 0, and the check then runs for user id 0.
        Try
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendLine(String.Format("DECLARE @LOGIN AS NVARCHAR(50) = '{0}';", SqlText(UserLogin)))
            sqlQuery.AppendLine(String.Format("DECLARE @CVEOPTION AS NVARCHAR(50) = '{0}';", SqlText(OptionKey)))
            sqlQuery.AppendLine("DECLARE @USERID INTEGER; SET @USERID = 0;")
            sqlQuery.AppendLine("SELECT @USERID=ID FROM DBTABPASS WHERE [LOGIN] = @LOGIN;")
            sqlQuery.AppendLine("SELECT GROUP_NAME INTO #USR_GRP FROM DBGROUPS GRP INNER JOIN DBREL_GROUP_USER REL ON  GRP.ID = REL.GROUP_ID WHERE REL.[USER_ID] = @USERID;")
            sqlQuery.AppendLine("IF EXISTS(SELECT OPTGRP.CVEGROUP FROM #USR_GRP USRGRP INNER JOIN DBOPT_GRP OPTGRP ON OPTGRP.CVEGROUP = USRGRP.GROUP_NAME WHERE OPTGRP.CVEOPTION = @CVEOPTION GROUP BY OPTGRP.CVEGROUP)")
            sqlQuery.AppendLine("BEGIN")
            sqlQuery.AppendLine("    SELECT CAST(1 AS BIT)")
            sqlQuery.AppendLine("END ELSE BEGIN ")
            sqlQuery.AppendLine("    SELECT CAST(0 AS BIT)")
            sqlQuery.AppendLine("END")
            sqlQuery.AppendLine("DROP TABLE #USR_GRP;")

            Return SqlHelper.ExecuteScalar(sqlQuery.ToString(), PassConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("UseMenuOptionPermissions: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtiene los grupos que tienen acceso a una opción
    ''' </summary>
    ''' <param name="OptionKey">Clave de la opción</param>
    Public Shared Function GetMenuOptionGroups(ByVal OptionKey As String)
        Return GetMenuOptionGroups(OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Function

    ''' <summary>
    ''' Obtiene los grupos que tienen acceso a una opción
    ''' </summary>
    ''' <param name="OptionKey">Clave de la opción</param>
    ''' <param name="PassConnectionString">Cadena de conexión a la base de datos</param>
    Public Shared Function GetMenuOptionGroups(ByVal OptionKey As String, ByVal PassConnectionString As String)
        ' Lists the group names linked to the option, keeping only links whose name still exists
        ' in dbGROUPS.
        Try
            Dim sqlQuery As New StringBuilder
            sqlQuery.AppendFormat("SELECT CVEGROUP FROM dbOPT_GRP AS OPTGRP INNER JOIN dbGROUPS GRP ON OPTGRP.CVEGROUP = GRP.GROUP_NAME WHERE OPTGRP.CVEOPTION = '{0}'", SqlText(OptionKey))

            Return SqlHelper.ExecuteDatatable(sqlQuery.ToString(), PassConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("GetMenuOptionGroups: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Elimina los grupos que tienen acceso a una opción
    ''' </summary>
    ''' <param name="OptionKey">Clave de la opción</param>
    Public Shared Sub ClearMenuOptionGroups(ByVal OptionKey As String)
        ClearMenuOptionGroups(OptionKey, [GLOBAL].CONFIG.PassConnectionString)
    End Sub

    ''' <summary>
    ''' Elimina los grupos que tienen acceso a una opción
    ''' </summary>
    ''' <param name="OptionKey">Clave de la opción</param>
    ''' <param name="PassConnectionString">Cadena de conexión a la base de datos</param>
    Public Shared Sub ClearMenuOptionGroups(ByVal OptionKey As String, ByVal PassConnectionString As String)
        ' Removes only the option's rows in DBOPT_GRP and leaves the groups' DBOPT_GRP_PERMIT rows
        ' in place. The statement runs through ExecuteDatatable, and its result is ignored.
        Try
            Dim sqlGroupsDelete As String
            sqlGroupsDelete = String.Format("DELETE FROM DBOPT_GRP WHERE CVEOPTION = '{0}'", SqlText(OptionKey))

            SqlHelper.ExecuteDatatable(sqlGroupsDelete, PassConnectionString)
        Catch ex As Exception
            Throw New Exception(String.Format("ClearMenuOptionGroups: {0}", ex.Message))
        End Try
    End Sub
End Class
End Namespace
