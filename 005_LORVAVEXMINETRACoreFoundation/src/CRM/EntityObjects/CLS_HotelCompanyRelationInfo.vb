' Links a company to a hotel, holding the link's Id, the company's Id and code, and the hotel's
' Id, with plain setters that store values unchanged.
Namespace CRM.EntityObjects
Public Class CLS_HotelCompanyRelationInfo
    Private m_Id As Long
    Private m_CompanyId As Long
    Private m_HotelId As Integer
    ''' <summary>
    ''' Has no initializer, so CompanyCode is Nothing until set. Id and CompanyId are Long, while
    ''' HotelId is only Integer.
    ''' </summary>
    Private m_CompanyCode As String

    Public Property Id() As Long
        Get
            Return m_Id
        End Get
        Set(value As Long)
            m_Id = value
        End Set
    End Property

    Public Property CompanyId As Long
        Get
            Return m_CompanyId
        End Get
        Set(value As Long)
            m_CompanyId = value
        End Set
    End Property

    Public Property HotelId As Integer
        Get
            Return m_HotelId
        End Get
        Set(value As Integer)
            m_HotelId = value
        End Set
    End Property

    Public Property CompanyCode As String
        Get
            Return m_CompanyCode
        End Get
        Set(value As String)
            m_CompanyCode = value
        End Set
    End Property

End Class
End Namespace
