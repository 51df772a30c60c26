' Holds a search key, its description and a TipoPolizaSAT string in explicit backing fields, and
' FieldNames gives the keys for them. Option Strict and Option Explicit turn narrowing conversions
' and undeclared variables into compile errors in this file.
Option Strict On
Option Explicit On 

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ClaveBusquedaInfo

#Region "Atributos"
    ''' <summary>
    ''' The backing fields start as Nothing and the properties return them unchanged, so an unset
    ''' key reads as Nothing rather than an empty string.
    ''' </summary>
    Private m_CveBusqueda As String
    Private m_Descripcion As String
    Private m_TipoPolizaSAT As String

#End Region

#Region "Propiedades"
    Public Property CveBusqueda() As String
        Get
            Return m_CveBusqueda
        End Get
        Set(ByVal value As String)
            m_CveBusqueda = value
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

    Public Property TipoPolizaSAT() As String
        Get
            Return m_TipoPolizaSAT
        End Get
        Set(ByVal value As String)
            m_TipoPolizaSAT = value
        End Set
    End Property
#End Region

#Region "Metodos"
    Public Class FieldNames
        Public Const CveBusqueda As String = "CveBusqueda"
        Public Const Descripcion As String = "Descripcion"
        Public Const CveEquivContpaq As String = "CveEquivContpaq"
        Public Const TipoPolizaSAT As String = "TipoPolizaSAT"
    End Class
#End Region

End Class
End Namespace
