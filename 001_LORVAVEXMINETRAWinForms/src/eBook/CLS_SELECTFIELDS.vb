' Holds a field name paired with a description. Both values start as empty strings and can be set
' through the properties or through the second constructor.
Namespace eBook
Public Class CLS_SELECTFIELDS
    Private m_FieldName As String = ""
    Private m_FieldDescription As String = ""

    Public Property FieldName() As String
        Get
            Return m_FieldName
        End Get
        Set(ByVal value As String)
            m_FieldName = value
        End Set
    End Property

    Public Property FieldDescription() As String
        Get
            Return m_FieldDescription
        End Get
        Set(ByVal value As String)
            m_FieldDescription = value
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies both arguments straight into the backing fields with no checks, so Nothing is stored
    ''' as given.
    ''' </summary>
    Public Sub New(ByVal FieldName As String, ByVal FieldDescription As String)
        m_FieldName = FieldName
        m_FieldDescription = FieldDescription
    End Sub

End Class
End Namespace
