Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' An OLAP cube over a report; LayoutFileName is the pivot layout file the screen restores.
    ''' </summary>
    Public Class CLS_OLAPCubeInfo

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property ReportSourceId As Integer
        Public Property LayoutFileName As String = ""
        Public Property AllowExportExcel As Boolean
        Public Property AllowPrintPreview As Boolean

    End Class
End Namespace
