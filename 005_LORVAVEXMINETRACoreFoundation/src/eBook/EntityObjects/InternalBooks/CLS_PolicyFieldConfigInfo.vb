Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' How one field of a captured policy maps to a charge, a credit or a grouping.
    ''' </summary>
    Public Class CLS_PolicyFieldConfigInfo

        Public Property Id As Integer
        Public Property ConfigurationId As Integer
        Public Property FieldName As String = ""
        Public Property FieldType As String = ""
        Public Property SectionType As String = ""
        Public Property IsCharge As Boolean
        Public Property IsCredit As Boolean
        Public Property IsGroup As Boolean
        Public Property IsIdCaptura As Boolean

    End Class
End Namespace
