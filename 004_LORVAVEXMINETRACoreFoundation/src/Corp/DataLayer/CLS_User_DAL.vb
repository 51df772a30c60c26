' Reads users from dbTABPASS: all rows as a DataTable, one user by login or by initials, or the
' members of a group. The single-user lookups join each user to its dbTABPUESS row and pass the
' query to CLS_USUARIO.GetUsuarioDbMinetra_. GetUsersByGroup first finds the members' initials,
' then loads each member through GetUserByInitials. Errors are rethrown prefixed with the method
' name.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace Corp.DataLayer

    Public Class CLS_User_DAL

        Public Shared Function GetAllUsers() As DataTable
            Try
                Dim sql As String = "SELECT * FROM dbTABPASS"
                ' Returns the table as ExecuteDatatable gives it, without turning an empty result
                ' into Nothing.
                Return ExecuteDatatable(sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
            Catch ex As Exception
                Throw New Exception(String.Format("GetAllUsers: {0}", ex.Message))
            End Try
        End Function

        Public Shared Function GetUserByLogin(cLOGIN As String) As CLS_USUARIO

            Dim result As CLS_USUARIO = Nothing

            Try
                ' The inner join on CVEPUESS finds no row for a user whose key has no dbTABPUESS
                ' entry; the joined columns come back beside a.* under names ending in 2, such as
                ' NIVEL2.
                Dim sql As String = String.Format("SELECT a.*,c.CVEPUESS, c.NIVEL as NIVEL2, c.DIAINI as DIAINI2, c.DIAFIN as DIAFIN2, c.HORAINI as HORAINI2, c.HORAFIN as HORAFIN2, c.DIAS as DIAS2 FROM dbTABPASS a INNER JOIN dbTABPUESS c ON a.CVEPUESS=c.CVEPUESS WHERE a.LOGIN='{0}';", Replace(cLOGIN, "'", "''"))
                result = CLS_USUARIO.GetUsuarioDbMinetra_(sql)
            Catch ex As Exception
                Throw New Exception(String.Format("GetUserByLogin: {0}", ex.Message))
            Finally

            End Try

            Return result

        End Function

        Public Shared Function GetUserByInitials(Initials As String) As CLS_USUARIO
            Try
                Dim sql As String = String.Format("SELECT a.*,c.CVEPUESS, c.NIVEL as NIVEL2, c.DIAINI as DIAINI2, c.DIAFIN as DIAFIN2, c.HORAINI as HORAINI2, c.HORAFIN as HORAFIN2, c.DIAS as DIAS2 FROM dbTABPASS a INNER JOIN dbTABPUESS c ON a.CVEPUESS=c.CVEPUESS WHERE a.INICPW='{0}';", Replace(Initials, "'", "''"))
                Return CLS_USUARIO.GetUsuarioDbMinetra_(sql)
            Catch ex As Exception
                Throw New Exception(String.Format("GetUserByInitials: {0}", ex.Message))
            End Try
        End Function

        Public Shared Function GetUsersByGroup(GroupCode As String) As List(Of CLS_USUARIO)


            Try

                Dim result As New List(Of CLS_USUARIO)
                ' Membership goes through dbREL_GROUP_USER, which links users by INICPW and groups
                ' by GROUP_NAME.
                Dim sql As String = String.Format("SELECT A.* FROM dbTABPASS AS A INNER JOIN dbREL_GROUP_USER AS R ON A.INICPW = R.INICPW INNER JOIN dbGROUPS AS G ON G.GROUP_NAME=R.GROUP_NAME WHERE G.GROUP_NAME = '{0}'", Replace(GroupCode, "'", "''"))

                Dim dt As DataTable = ExecuteDatatable(sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    For Each row As DataRow In dt.Rows
                        ' Each member costs one more query. A member for whom GetUserByInitials
                        ' returns Nothing is left out, and that method's errors reach the caller
                        ' with both prefixes, as in GetUsersByGroup: GetUserByInitials: message.
                        Dim usr As CLS_USUARIO = GetUserByInitials(row.Item("INICPW").ToString)
                        If Not usr Is Nothing Then
                            result.Add(usr)
                        End If
                    Next
                    Return result

                Else
                    ' No member rows gives Nothing, not an empty list; the returned list can still
                    ' be empty if every lookup returns Nothing.
                    Return Nothing
                End If


            Catch ex As Exception
                Throw New Exception(String.Format("GetUsersByGroup: {0}", ex.Message))
            End Try


        End Function

    End Class

End Namespace
