' Carries one active-user record: its id, user, start date, section and capture id, each held in a
' private field behind a read/write property. The nested DataBaseFieldNames class pairs each
' property with its column-name string; Id pairs with NUM_DOC rather than its own name.
Option Explicit On
Imports System

Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_ActiveUsersEntity

    Private m_Id As Int32
    Private m_UsuarioActivo As String
    Private m_FechaDeInicio As Date
    Private m_Seccion As String
    ''' <summary>
    ''' The capture id is held as a Double, not an integer, so it keeps whatever numeric value the
    ''' caller assigns.
    ''' </summary>
    Private m_IdCaptura As Double

    Public Property Id() As Int32
        Get
            Return m_Id
        End Get
        Set(ByVal value As Int32)
            m_Id = value
        End Set
    End Property

    Public Property UsuarioActivo() As String
        Get
            Return m_UsuarioActivo
        End Get
        Set(ByVal value As String)
            m_UsuarioActivo = value
        End Set
    End Property

    Public Property FechaDeInicio() As Date
        Get
            Return m_FechaDeInicio
        End Get
        Set(ByVal value As Date)
            m_FechaDeInicio = value
        End Set
    End Property

    Public Property Seccion() As String
        Get
            Return m_Seccion
        End Get
        Set(ByVal value As String)
            m_Seccion = value
        End Set
    End Property

    Public Property IdCaptura() As Double
        Get
            Return m_IdCaptura
        End Get
        Set(ByVal value As Double)
            m_IdCaptura = value
        End Set
    End Property

    ''' <summary>
    ''' The constants mirror the properties one to one. Only Id has a column name, NUM_DOC, that
    ''' differs from its property name.
    ''' </summary>
    Class DataBaseFieldNames

        Public Const Id As String = "NUM_DOC"
        Public Const UsuarioActivo As String = "UsuarioActivo"
        Public Const FechaDeInicio As String = "FechaDeInicio"
        Public Const Seccion As String = "Seccion"
        Public Const IdCaptura As String = "IdCaptura"

    End Class

End Class
End Namespace
