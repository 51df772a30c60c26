' One schedule configuration that links a book, three helps, three reports and three mail
' templates. It also holds a filter for the second help and flags for follow-up and notification.
' Unset integer links are 0, and strings start empty.
Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' One schedule (agenda) configuration; Id is the row's NUM_DOC. EsAvanzada is S or N.
    ''' </summary>
    Public Class CLS_ScheduleConfigInfo

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property BookId As Integer
        Public Property Help1Id As Integer
        Public Property Help2Id As Integer
        Public Property Help3Id As Integer
        Public Property IsPublic As Boolean
        Public Property ViewName As String = ""
        Public Property SeguimientoAlTerminar As Boolean
        Public Property Notificar As Boolean
        ''' <summary>
        ''' These three strings hold the field, value and text of the filter for the second help.
        ''' </summary>
        Public Property CampoFiltroHelp2 As String = ""
        Public Property ValorFiltroHelp2 As String = ""
        Public Property FiltroCadenaHelp2 As String = ""
        Public Property ReportId1 As Integer
        Public Property ReportId2 As Integer
        Public Property ReportId3 As Integer
        Public Property MailTemplateId1 As Integer
        Public Property MailTemplateId2 As Integer
        Public Property MailTemplateId3 As Integer
        ''' <summary>
        ''' Starts as an empty string, which is neither S nor N, until a value is set.
        ''' </summary>
        Public Property EsAvanzada As String = ""

    End Class
End Namespace
