Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' How one field of an OLAP cube is shown.
    ''' </summary>
    Public Class CLS_OLAPCubeFieldsCfgInfo

        Public Property Id As Integer
        Public Property OLAPCubeId As Integer
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer
        Public Property formatString As String = ""
        Public Property formatType As Integer
        Public Property area As Integer

    End Class
End Namespace
