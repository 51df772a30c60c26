' Holds a pair of field names, a source and a target, in two read-write string properties that
' store whatever they are given without checks; the empty constructor leaves both Nothing until a
' caller sets them.
Namespace eBook.BusinessLayer
    Public Class CLS_FIELDRELATION

#Region "Propiedades"
        Private m_SourceField As String
        Private m_TargetField As String

        Public Property SourceField As String
            Get
                Return m_SourceField
            End Get
            Set(value As String)
                m_SourceField = value
            End Set
        End Property

        Public Property TargetField As String
            Get
                Return m_TargetField
            End Get
            Set(value As String)
                m_TargetField = value
            End Set
        End Property
#End Region

#Region "Constructores"
        Public Sub New()
        End Sub
#End Region

    End Class
End Namespace
