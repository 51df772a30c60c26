' Holds three integers linking a record to a campaign and a company, with FieldName giving the
' column names; every field defaults to 0 and setters store values unchanged.
Namespace CRM.EntityObjects
Public Class CLS_CampainDetailInfo

    Private m_Id As Integer
    Private m_CampainId As Integer
    Private m_CompanyId As Integer


    Public Class FieldName
        Public Const IdField As String = "num_doc"
        Public Const Campain As String = "CampainId"
        Public Const Company As String = "CompanyId"
    End Class

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get

        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes m_CampainId; its column constant is FieldName.Campain, whose text is
    ''' CampainId rather than this property's name.
    ''' </summary>
    Public Property CampainIdId() As Integer
        Get
            Return m_CampainId
        End Get

        Set(ByVal value As Integer)
            m_CampainId = value
        End Set
    End Property

    Public Property CompanyId() As Integer
        Get
            Return m_CompanyId
        End Get

        Set(ByVal value As Integer)
            m_CompanyId = value
        End Set
    End Property


End Class
End Namespace
