Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A subset (a filtered list over a book, a view or a report) and the buttons it shows. Callers name
    ''' the same source types in Spanish and English, so those names share one value.
    ''' </summary>
    Public Class CLS_SubsetInfo

        Public Enum eSubSetSourceType
            [Nothing] = 0
            None = 0
            jbNone = 0
            Book = 1
            Libro = 1
            eLibro = 1
            View = 2
            Report = 3
            Reporte = 3
            Table = 4
            Tabla = 4
            BookTable = 4
            ViewTable = 5
            ReportTable = 6
            Documental = 7
            ViewDocument = 8
            Ineditos = 9
            Caso = 10
            Catalog = 11
            Simple = 12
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
