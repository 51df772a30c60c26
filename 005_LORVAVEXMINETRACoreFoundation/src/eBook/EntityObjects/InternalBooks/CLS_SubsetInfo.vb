Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A subset (a filtered list over a book, a view or a report) and the buttons it shows. xEBC580013
    ''' lists these names and stores the position of the one chosen, so each value has one name.
    ''' </summary>
    Public Class CLS_SubsetInfo

        Public Enum eSubSetSourceType
            [Nothing] = 0
            Documental = 1
            ViewDocument = 2
            ReportTable = 3
            Table = 4
            Ineditos = 5
        End Enum

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Title As String = ""
        Public Property SourceType As eSubSetSourceType
        Public Property SourceId As Integer
        Public Property SourceTypeDetail As eSubSetSourceType
        Public Property SourceIdDetail As Integer
        Public Property SourceDetail As Boolean
        Public Property RelationShipFieldEnc As String = ""
        Public Property RelationShipFieldDet As String = ""
        Public Property FilterId As Integer
        Public Property EmailTemplate As Integer
        Public Property IdCicloDeFirmas As Integer
        Public Property PermisoABC As Integer
        Public Property GenerateFile As Boolean
        Public Property AllowNew As Boolean
        Public Property AllowEdit As Boolean
        Public Property AllowDelete As Boolean
        Public Property AllowEditOnGrid As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property MultiSelect As Boolean
        Public Property DisplayExcelButton As Boolean
        Public Property DisplayEmailButton As Boolean
        Public Property DisplayPreviewButton As Boolean
        Public Property Processes As List(Of CLS_SubsetProcessInfo)

    End Class
End Namespace
