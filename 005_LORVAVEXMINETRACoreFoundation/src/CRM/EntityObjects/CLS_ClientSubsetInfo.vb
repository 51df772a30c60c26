' Holds an Id and three strings, with FieldName supplying their column names; the strings start as
' "" and the setters store whatever they receive, Nothing included.
Namespace CRM.EntityObjects
Public Class CLS_ClientSubsetInfo
    Private m_Id As Integer
    Private m_Nombre As String = ""
    Private m_Descripcion As String = ""
    Private m_Sentencia As String = ""

    ''' <summary>
    ''' Id maps to column num_doc; the other constants match their property names.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "num_doc"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"
        Public Const Sentencia As String = "Sentencia"
    End Class

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get

        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return m_Nombre
        End Get

        Set(ByVal value As String)
            m_Nombre = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return m_Descripcion
        End Get

        Set(ByVal value As String)
            m_Descripcion = value
        End Set
    End Property

    Public Property Sentencia() As String
        Get
            Return m_Sentencia
        End Get

        Set(ByVal value As String)
            m_Sentencia = value
        End Set
    End Property

    ''' <summary>
    ''' Returns only Nombre, so anything that formats this object through ToString shows the name,
    ''' or an empty string when Nombre was never set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return m_Nombre
    End Function

End Class
End Namespace
