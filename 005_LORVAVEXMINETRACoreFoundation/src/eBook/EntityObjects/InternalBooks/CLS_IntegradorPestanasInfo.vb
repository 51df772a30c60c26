Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A tab of an integrator: a book related to the integrator's main book. A parent-child tab and a
    ''' sub-book tab are the same one-to-many relation.
    ''' </summary>
    Public Class CLS_IntegradorPestanasInfo

        Public Enum eRelationType
            ePrincipal = 0
            onetoone = 1
            onetomany = 2
            Padre_Hijo = 2
            SubBook = 2
        End Enum

        Public Property Id As Integer
        Public Property IdConfiguracion As Integer
        Public Property BookId As Integer
        Public Property ViewId As Integer
        Public Property PageName As String = ""
        Public Property PageDescription As String = ""
        Public Property OrderIndex As Integer
        Public Property RelationType As eRelationType
        Public Property RelationFieldName As String = ""
        Public Property CampoPadreRelacional As String = ""

    End Class
End Namespace
