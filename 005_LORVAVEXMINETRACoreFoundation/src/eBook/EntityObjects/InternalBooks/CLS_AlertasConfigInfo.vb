' Holds one alert configuration row: its key, the process it belongs to, an active marker, a
' title, instructions and a value. The nested DataBaseFieldNames class gives the column name for
' each property, with Id mapped to "Num_Doc". Properties only store what they are given, with no
' validation.
Imports System.Data.SqlClient

Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_AlertasConfigInfo

#Region "Members"

    Private m_Id As Integer

    Private m_IdProceso As Integer

    ''' <summary>
    ''' Active marker held as Integer, not Boolean, so the class does not limit it to two values.
    ''' Callers decide which numbers count as active.
    ''' </summary>
    Private m_Activo As Integer

    Private m_Instrucciones As String

    Private m_Valor As String

    Private m_Titulo As String

#End Region

    ''' <summary>
    ''' Column names keyed by property name. Changing a constant moves every lookup that uses it to
    ''' the new column.
    ''' </summary>
    Public Class DataBaseFieldNames
        Public Const Id As String = "Num_Doc"
        Public Const Titulo As String = "Titulo"
        Public Const Valor As String = "Valor"  ' Configuracion
        Public Const Instrucciones As String = "Instrucciones"
        Public Const Activo As String = "Activo"
        Public Const IdProceso As String = "IdProceso"
    End Class

#Region "Properties"

    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    Public Property IdProceso() As Integer
        Get
            Return m_IdProceso
        End Get
        Set(ByVal Value As Integer)
            m_IdProceso = Value
        End Set
    End Property

    Public Property Activo() As Integer
        Get
            Return m_Activo
        End Get
        Set(ByVal Value As Integer)
            m_Activo = Value
        End Set
    End Property

    Public Property Instrucciones() As String
        Get
            Return m_Instrucciones
        End Get
        Set(ByVal Value As String)
            m_Instrucciones = Value
        End Set
    End Property

    Public Property Valor() As String
        Get
            Return m_Valor
        End Get
        Set(ByVal Value As String)
            m_Valor = Value
        End Set
    End Property

    Public Property Titulo() As String
        Get
            Return m_Titulo
        End Get
        Set(ByVal Value As String)
            m_Titulo = Value
        End Set
    End Property

#End Region

End Class
End Namespace
