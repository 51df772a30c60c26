' Exposes the constant book name iTaskList alongside a private data-layer CLS_TaskList field.
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_TaskList

        Private m_TaskListDAL As DataLayer.InternalBooks.CLS_TaskList
        ReadOnly Property BookName As String
            Get
                Return "iTaskList"
            End Get
        End Property
    End Class
End Namespace
