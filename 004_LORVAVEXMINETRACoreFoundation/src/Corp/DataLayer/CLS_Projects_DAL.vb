' Reads rows of dbPROJECTS, either all of them or one by PROJECTID, each result as a DataTable.
' Every method returns Nothing instead of an empty table when no row is found, so callers must
' test for Nothing. Every method also rethrows errors prefixed with its own name.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace Corp.DataLayer

    Public Class CLS_Projects_DAL

        Public Shared Function GetProjects(Optional connectionString As String = Nothing) As DataTable

            Try

                Dim sql As String = "SELECT * FROM [dbPROJECTS]"
                ' A Nothing or empty argument falls back to the globally configured DbMinetra
                ' connection string.
                Dim dt As DataTable = ExecuteDatatable(sql, If(String.IsNullOrEmpty(connectionString), [GLOBAL].CONFIG_CORP.DbMinetraConnectionString, connectionString))
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Return dt
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("GetProjects: {0}", ex.Message))
            End Try

        End Function

        Public Shared Function GetProject(ProjectId As Integer) As DataTable

            Try

                ' ProjectId is an Integer, so it is written into the SQL unquoted and needs no
                ' escaping.
                Dim sql As String = String.Format("SELECT * FROM [dbPROJECTS] WHERE PROJECTID = {0}", ProjectId)
                Dim dt As DataTable = ExecuteDatatable(sql, [GLOBAL].CONFIG_CORP.DbMinetraConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Return dt
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("GetProject: {0}", ex.Message))
            End Try

        End Function


        ''' <summary>
        ''' Same lookup as above against the given connection instead of the global one; unlike
        ''' GetProjects, an empty argument gets no fallback.
        ''' </summary>
        Public Shared Function GetProject(ProjectId As Integer, ConnectionString As String) As DataTable

            Try

                Dim sql As String = String.Format("SELECT * FROM [dbPROJECTS] WHERE PROJECTID = {0}", ProjectId)
                Dim dt As DataTable = ExecuteDatatable(sql, ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Return dt
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("GetProject: {0}", ex.Message))
            End Try

        End Function


    End Class

End Namespace
