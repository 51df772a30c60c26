' Links a sales office to an executive by their integer Ids and has an Id of its own; FieldName
' gives the column names, and the setters store values unchanged.
Namespace CRM.EntityObjects
Public Class CLS_SalesOffice_ExecutiveInfo
    ''' <summary>
    ''' All three Ids start at 0 until set.
    ''' </summary>
    Private m_Id As Integer
    Private m_SalesOfficeId As Integer
    Private m_ExecutiveId As Integer

    ''' <summary>
    ''' Only Id differs from its property name; it maps to num_doc.
    ''' </summary>
    Public Class FieldName
    	Public Const Id As String = "num_doc"
        Public Const SalesOfficeId As String = "SalesOfficeId"
        Public Const ExecutiveId As String = "ExecutiveId"
    End Class

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get

        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property SalesOfficeId() As Integer
        Get
            Return m_SalesOfficeId
        End Get

        Set(ByVal value As Integer)
            m_SalesOfficeId = value
        End Set
    End Property

    Public Property ExecutiveId() As Integer
        Get
            Return m_ExecutiveId
        End Get

        Set(ByVal value As Integer)
            m_ExecutiveId = value
        End Set
    End Property
End Class
End Namespace
