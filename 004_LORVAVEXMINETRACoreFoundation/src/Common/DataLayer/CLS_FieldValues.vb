' Holds one field as a name, a value kept as text, and a FieldType from eBOOK.DataLayer.ModEnums,
' so the three travel together as one object.
Namespace Common.DataLayer
Public Class CLS_FieldValues
    ''' <summary>
    ''' These empty-string defaults are always replaced by the only constructor, so passing Nothing
    ''' for a name or value leaves that field Nothing.
    ''' </summary>
    Private m_FieldName As String = ""
    Private m_FieldValue As String = ""
    Private m_fieldtype As eBOOK.DataLayer.ModEnums.FieldType

    Public Property FieldName As String
        Get
            Return m_FieldName
        End Get
        Set(value As String)
            m_FieldName = value
        End Set
    End Property

    Public Property FieldValue As String
        Get
            Return m_FieldValue
        End Get
        Set(value As String)
            m_FieldValue = value
        End Set
    End Property

    Public Property FieldType As eBOOK.DataLayer.ModEnums.FieldType
        Get
            Return m_fieldtype
        End Get
        Set(value As eBOOK.DataLayer.ModEnums.FieldType)
            m_fieldtype = value
        End Set
    End Property

    Public Sub New(FieldName As String, FieldValue As String, FieldType As eBOOK.DataLayer.ModEnums.FieldType)
        m_FieldName = FieldName
        m_FieldValue = FieldValue
        m_fieldtype = FieldType
    End Sub

End Class
End Namespace
