' Holds a department's key and description as two read/write strings, each kept in its own private
' field with no checks, so either reads as Nothing until it is set.
Namespace eBook.EntityObjects.DefaultBooks
'2021.11.29 Se agrega el objeto CLS_DepartamentoInfo

    Public Class CLS_DepartamentoInfo
        Private m_CveDepartamento As String
        Private m_Descripcion As String

        ''' <summary>
        ''' Only the key has a name constant here; Descripcion has none.
        ''' </summary>
        Public Class FieldNames
            Public Const CveDepartamento As String = "CveDepartamento"
        End Class

        Public Property CveDepartamento() As String
            Get
                Return (m_CveDepartamento)
            End Get
            Set(ByVal value As String)
                m_CveDepartamento = value
            End Set
        End Property

        Public Property Descripcion() As String
            Get
                Return (m_Descripcion)
            End Get
            Set(ByVal value As String)
                m_Descripcion = value
            End Set
        End Property

    End Class
End Namespace
