' Holds a single forum topic string, with its column-name constant.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ForumTopicInfo
    Public Class FieldName
        Public Const Topic As String = "Topic"
    End Class

    Public Property Topic As String

End Class
End Namespace
