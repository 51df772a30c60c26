' Provides shared SQL Server helpers that pass straight through to data-access routines. It also
' checks whether the SQL Server instance reached with the given credentials runs on the local
' machine, by comparing the server's reported name with this computer's name.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.EVRERA.DataAccess

Namespace Common.BusinessLayer

    Public Class CLS_SQL

        Public Shared Function TableExists(ByVal TableName As String, ByVal ConnectionString As String) As Boolean
            Return SQL.SQLDisconectedSchema.TableExists(TableName, ConnectionString)
        End Function

        Public Shared Function CreateDatabase(ByVal Server As String, _
                                              ByVal UserName As String, _
                                              ByVal Password As String, _
                                              ByVal Database As String) As Boolean
            Return SqlHelper.CreateDatabase(Server, UserName, Password, Database)
        End Function

        ''' <summary>
        ''' Compares only the first MachineName.Length characters and ignores case. For machine
        ''' "SRV01", a reported name "srv01\SQLEXPRESS" gives True, while a shorter name such as
        ''' "SRV" gives False before any comparison is made.
        ''' </summary>
        Public Shared Function MachineIsDatabaseServer(ByVal Server As String, _
                                              ByVal UserName As String, _
                                              ByVal Password As String, _
                                              ByVal Database As String) As Boolean

            Dim MachineName As String = Environment.MachineName
            Dim ServerStr As String = SQL.SQLFunctions.GetSQLServerName(Server, UserName, Password, Database)
            If ServerStr.Length >= MachineName.Length Then
                ServerStr = ServerStr.Substring(0, MachineName.Length)
            Else
                Return False
            End If

            If String.Compare(MachineName, ServerStr, True) <> 0 Then
                Return False
            Else
                Return True
            End If

        End Function

    End Class

End Namespace
