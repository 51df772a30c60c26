' Holds the book name and connection string for the internal task list book; it has no data
' operations of its own.
Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_TaskList
        Public Const BookName As String = "iTaskList"
        Private m_ConnectionString As String

        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                Me.m_ConnectionString = value
            End Set
        End Property

    End Class
End Namespace
