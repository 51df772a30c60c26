' Looks up a group by its GROUP_NAME in dbGROUPS and hands the query to
' CLS_GROUP.GetGroupDbMinetra.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace Corp.DataLayer

    Public Class CLS_Group_DAL

        Public Shared Function GetGroupByCode(Code As String) As CLS_GROUP
            Try
                ' Single quotes in the code are doubled so it stays inside its literal.
                Dim sql As String = String.Format("SELECT * FROM dbGROUPS WHERE GROUP_NAME='{0}';", Replace(Code, "'", "''"))
                Return CLS_GROUP.GetGroupDbMinetra(sql)
            Catch ex As Exception
                Throw New Exception(String.Format("GetGroupByCode: {0}", ex.Message))
            End Try
        End Function

    End Class

End Namespace
