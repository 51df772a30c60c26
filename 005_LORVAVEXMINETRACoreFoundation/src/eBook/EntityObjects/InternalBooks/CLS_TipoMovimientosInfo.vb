' Describes one movement type with its key, code and description. FieldNames gives their columns,
' with Id mapped to "Num_Doc".
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_TipoMovimientosInfo

    Public Class FieldNames
        Public Const Clave = "Clave"
        Public Const Descripcion = "Descripcion"
        Public Const Id = "Num_Doc"
    End Class

    Private m_Id As Integer

    Private m_Clave As String

    Private m_Descripcion As String

    ''' <summary>
    ''' Explicit properties over the m_ fields that add no checks. An unset Id reads 0, and unset
    ''' Clave and Descripcion read Nothing.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    Public Property Clave() As String
        Get
            Return m_Clave
        End Get
        Set(ByVal Value As String)
            m_Clave = Value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return m_Descripcion
        End Get
        Set(ByVal Value As String)
            m_Descripcion = Value
        End Set
    End Property

End Class
End Namespace
