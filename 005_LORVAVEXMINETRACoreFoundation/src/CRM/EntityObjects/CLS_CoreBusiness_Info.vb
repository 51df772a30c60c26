' Holds an Id and a CoreBusiness string with plain getters and setters; the class-level constants
' give the column name for each.
Namespace CRM.EntityObjects
Public Class CLS_CoreBusiness_Info
    ''' <summary>
    ''' The Id column is num_doc, not Id.
    ''' </summary>
    Public Const Field_Id As String = "num_doc"
    Public Const Field_CoreBusiness As String = "CoreBusiness"

    Private m_Id As Integer
    Private m_CoreBusiness As String = ""

    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property CoreBusiness As String
        Get
            Return m_CoreBusiness
        End Get
        Set(value As String)
            m_CoreBusiness = value
        End Set
    End Property
End Class
End Namespace
