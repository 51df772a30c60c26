' Holds one replication run's result for a hotel: when it was processed, a comment, and whether it
' failed. The Field_ constants name the columns, and the setters store values unchanged.
Namespace CRM.EntityObjects
Public Class CLS_ReplicationReportInfo
    ''' <summary>
    ''' Id is stored in column num_doc; the other columns match their property names.
    ''' </summary>
    Public Const Field_Id As String = "num_doc"
    Public Const Field_ProcessDate As String = "ProcessDate"
    Public Const Field_HotelId As String = "HotelId"
    Public Const Field_Comment As String = "Comment"
    Public Const Field_HasError As String = "HasError"

    Private m_Id As Integer
    ''' <summary>
    ''' Starts at a fixed early date from the constructor call rather than Date.MinValue, so an
    ''' unset ProcessDate reads as that date.
    ''' </summary>
    Private m_ProcessDate As Date = New Date(1900, 1, 1)
    Private m_HotelId As Integer
    Private m_Comment As String = ""
    Private m_HasError As Boolean

    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property ProcessDate As Date
        Get
            Return m_ProcessDate
        End Get
        Set(value As Date)
            m_ProcessDate = value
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

    Public Property Comment As String
        Get
            Return m_Comment
        End Get
        Set(value As String)
            m_Comment = value
        End Set
    End Property

    Public Property HasError As Boolean
        Get
            Return m_HasError
        End Get
        Set(value As Boolean)
            m_HasError = value
        End Set
    End Property
End Class
End Namespace
