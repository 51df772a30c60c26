' Holds the metadata of one SQL Server column (its name, SqlDbType, nullability, identity and
' primary-key flags) as a plain mutable object with no checks or behaviour of its own.
Imports System.Data.SqlClient

Namespace Common.DataLayer.DataAccess.SQL
Public Class SQLFieldStructureDefinition
    ' Clase que almacena los metadatos de campos
    Private m_FieldName As String = ""
    Private m_FieldType As SqlDbType
    Private m_IsNullable As Boolean
    Private m_IsIdentity As Boolean
    Private m_IsPrimaryKey As Boolean

    Public Property FieldName() As String
        Get
            Return m_FieldName
        End Get
        Set(ByVal value As String)
            m_FieldName = value
        End Set
    End Property

    Public Property FieldType() As System.Data.SqlDbType
        Get
            Return m_FieldType
        End Get
        Set(ByVal value As System.Data.SqlDbType)
            m_FieldType = value
        End Set
    End Property

    Public Property IsNullable() As Boolean
        Get
            Return m_IsNullable
        End Get
        Set(ByVal value As Boolean)
            m_IsNullable = value
        End Set
    End Property

    Public Property IsIdentity() As Boolean
        Get
            Return m_IsIdentity
        End Get
        Set(ByVal value As Boolean)
            m_IsIdentity = value
        End Set
    End Property

    Public Property IsPrimaryKey() As Boolean
        Get
            Return m_IsPrimaryKey
        End Get
        Set(ByVal value As Boolean)
            m_IsPrimaryKey = value
        End Set
    End Property
End Class
End Namespace
