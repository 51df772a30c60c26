' Builds a help lookup list for the iQuestions book. The constructor takes the system connection
' string from the global configuration when one is set. GetSimpleHelpTable asks CLS_MAESTRA for
' the book's header table and selects rows with positive num_doc, renamed to Id, Fecha, Tema and
' Asunto.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.DataLayer.InternalBooks

    Public Class CLS_ForumQuestionDAL

        Public Const BookName As String = "iQuestions"

        Private m_ConnectionString As String
        ''' <summary>
        ''' Stays Nothing when the global configuration is missing or empty, so the caller must set
        ''' it before GetSimpleHelpTable.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                m_ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        Public Function GetSimpleHelpTable() As DataTable
            Dim Maestra As New CLS_MAESTRA
            Maestra.ConnectionString = ConnectionString
            Dim TableName As String = Maestra.GetHeaderTableName(BookName)
            Dim strSQL As String = String.Format("SELECT Num_Doc as Id, fha_alta as Fecha , Topic as Tema, Subject as Asunto from {0} where num_doc > 0", TableName)

            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

    End Class

End Namespace
