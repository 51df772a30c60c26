' Reads group-level project permissions from dbPROJECT_PERMIT_GROUPS in two directions. By group
' code it returns a map from project code to permit, and by project code it returns a map from
' group code to permit. Both methods put the code into the SQL as a quoted literal with single
' quotes doubled. Both treat a null PERMIT as False.
Imports LORVAVEX.EVRERA.DataAccess

Namespace ABCP.DataLayer
    ''' <summary>
    ''' Group-level project permissions in dbPROJECT_PERMIT_GROUPS, read through the DbMinetra
    ''' connection rather than PassConnectionString.
    ''' </summary>
    Public Class CLS_ProjectPermitGroup
        Public Property ConnectionString As String

        Public Sub New()
            ' The check is on DbMinetraServer, but DbMinetraConnectionString is the value
            ' assigned.
            If PROCNASA.GLOBAL.CONFIG_CORP IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraServer) Then
                ' If the check fails, ConnectionString stays Nothing.
                ConnectionString = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString
            End If
        End Sub

        ''' <summary>
        ''' If one group has two rows with the same PROJECT_CODE, Add throws and the read stops.
        ''' </summary>
        Public Function GetProjectPermissions(GroupCode As String) As Hashtable
            Dim oPermissions As New Hashtable
            Dim sSql As String = String.Format("SELECT * FROM dbPROJECT_PERMIT_GROUPS WHERE GROUP_CODE = '{0}'", If(GroupCode, "").Replace("'", "''"))

            Dim oTable As DataTable = SqlHelper.ExecuteDatatable(sSql, ConnectionString)
            If oTable IsNot Nothing AndAlso oTable.Rows.Count > 0 Then
                For Each oRow As DataRow In oTable.Rows
                    oPermissions.Add(oRow("PROJECT_CODE"), If(Not IsDBNull(oRow("PERMIT")), oRow("PERMIT"), False))
                Next
            End If
            Return oPermissions
        End Function

        ''' <summary>
        ''' The function declares no return type, so callers receive an Object that holds a
        ''' Hashtable and must cast it.
        ''' </summary>
        Public Function GetPermissionsByProject(ProjectKey As String)
            Dim oPermissions As New Hashtable

            Try
                Dim sSql = String.Format("SELECT * FROM dbPROJECT_PERMIT_GROUPS WHERE PROJECT_CODE = '{0}'", If(ProjectKey, "").Replace("'", "''"))

                Dim oTable As DataTable = SqlHelper.ExecuteDatatable(sSql, ConnectionString)
                If oTable IsNot Nothing AndAlso oTable.Rows.Count > 0 Then
                    For Each oRow As DataRow In oTable.Rows
                        oPermissions.Add(oRow("GROUP_CODE"), If(Not IsDBNull(oRow("PERMIT")), oRow("PERMIT"), False))
                    Next
                End If
                Return oPermissions
            Catch ex As Exception
                ' The new exception keeps only the message text. The original exception type,
                ' inner exception and stack trace are lost.
                Throw New Exception(String.Format("GetPermissionsByProject: {0}", ex.Message))
            End Try
        End Function

    End Class
End Namespace
