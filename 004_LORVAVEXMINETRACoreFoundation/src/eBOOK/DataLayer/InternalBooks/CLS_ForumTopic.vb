' Provides the iForumTopic help list. The constructor seeds ConnectionString from a non-empty
' global system connection string. GetSimpleHelpTable resolves the book's header table through
' CLS_MAESTRA and returns id and Tema for rows with positive num_doc.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ForumTopic
        Public Const BookName As String = "iForumTopic"

        Public Property ConnectionString As String

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Public Function GetSimpleHelpTable() As DataTable
            Dim Maestra As New CLS_MAESTRA
            Maestra.ConnectionString = ConnectionString

            Dim HeaderTableName As String = Maestra.GetHeaderTableName(BookName)
            ' An empty table name stops the call here, before any SQL is built with an empty FROM
            ' target.
            If String.IsNullOrEmpty(HeaderTableName) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla del book {0}.", BookName))
            End If

            Dim strSQL As String = String.Format("Select num_doc as id, Topic as Tema from {0} where num_doc > 0;", HeaderTableName)

            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

    End Class
End Namespace
