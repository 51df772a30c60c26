' Holds an Id, the next client code as a string and a front-replication flag, each with a plain
' getter and setter; the Field_ constants give their column names.
Namespace CRM.EntityObjects
Public Class CLS_GeneralConfigInfo
    Public Const Field_Id As String = "num_doc"
    ''' <summary>
    ''' The column for AllowFrontReplication is FrontReplication, which is shorter than the property
    ''' name.
    ''' </summary>
    Public Const Field_AllowFrontReplication As String = "FrontReplication"
    Public Const Field_ClientNextCode As String = "ClientNextCode"

    Private m_Id As Integer
    Private m_ClientNextCode As String = ""
    Private m_AllowFrontReplication As Boolean

    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property ClientNextCode As String
        Get
            Return m_ClientNextCode
        End Get
        Set(value As String)
            m_ClientNextCode = value
        End Set
    End Property

    Public Property AllowFrontReplication As Boolean
        Get
            Return m_AllowFrontReplication
        End Get
        Set(value As Boolean)
            m_AllowFrontReplication = value
        End Set
    End Property
End Class
End Namespace
