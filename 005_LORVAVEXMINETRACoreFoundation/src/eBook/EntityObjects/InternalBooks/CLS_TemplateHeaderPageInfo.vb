Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A page (tab) of a template's header section.
    ''' </summary>
    Public Class CLS_TemplateHeaderPageInfo

        Public Property Id As Integer
        Public Property TemplateId As Integer
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property Order As Integer

    End Class
End Namespace
