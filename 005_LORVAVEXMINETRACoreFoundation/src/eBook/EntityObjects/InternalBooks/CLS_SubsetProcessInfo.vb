Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A program a subset can start, with its parameters.
    ''' </summary>
    Public Class CLS_SubsetProcessInfo

        Public Property ProcessName As String = ""
        Public Property FullPath As String = ""
        Public Property Parameters As String = ""
        Public Property UpdateAfterExecution As Boolean
        Public Property Visible As Boolean

    End Class
End Namespace
