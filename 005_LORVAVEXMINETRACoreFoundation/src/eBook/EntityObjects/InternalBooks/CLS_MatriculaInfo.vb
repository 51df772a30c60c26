Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A folio series (matrícula) and the next folio it gives.
    ''' </summary>
    Public Class CLS_MatriculaInfo

        Public Property Id As Integer
        Public Property Serie As String = ""
        Public Property Descripcion As String = ""
        Public Property NextFol As Integer

    End Class
End Namespace
