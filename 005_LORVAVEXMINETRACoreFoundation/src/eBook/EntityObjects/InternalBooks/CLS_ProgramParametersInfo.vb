' Holds one program parameter: its id and procedure id, name, description, two type strings,
' comparator, default value, an environment variable number, a help id, and mandatory and
' read-only flags. DataBaseFieldNames gives the string key for each property, and every property
' only stores and returns its private field.
Imports System.Data.SqlClient

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ProgramParametersInfo

    Public Class DataBaseFieldNames
        ''' <summary>
        ''' Id maps to "NUM_DOC" and Read_Only maps to "ReadOnly"; every other key is spelled
        ''' exactly like its constant.
        ''' </summary>
        Public Const Id As String = "NUM_DOC"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const FieldType As String = "FieldType"
        Public Const Comparator As String = "Comparator"
        Public Const DefaultValue As String = "DefaultValue"
        Public Const ProcedureId As String = "ProcedureId"
        ''' <summary>
        ''' Type and FieldType are separate keys and separate properties, so setting one leaves the
        ''' other unchanged.
        ''' </summary>
        Public Const Type As String = "Type"
        Public Const EnvironmentVariable As String = "EnvironmentVariable"
        Public Const IdHelp As String = "IdHelp"
        Public Const Mandatory As String = "Mandatory"
        ''' <summary>
        ''' ReadOnly is a reserved Visual Basic keyword and cannot be used unescaped as a member
        ''' name. The constant and the property are therefore named Read_Only, while the key text
        ''' keeps "ReadOnly".
        ''' </summary>
        Public Const Read_Only As String = "ReadOnly"
    End Class

    Private m_Id As Integer
    Private m_ProcedureId As Integer

    ''' <summary>
    ''' The string fields have no initializer and start as Nothing, not as empty strings as in
    ''' CLS_BookInfo. Name, Description, Type, FieldType, Comparator and DefaultValue all return
    ''' Nothing until they are set.
    ''' </summary>
    Private m_Type As String
    Private m_Name As String
    Private m_Description As String
    Private m_FieldType As String
    Private m_Comparator As String
    Private m_DefaultValue As String
    ''' <summary>
    ''' EnvironmentVariable and IdHelp are Integers that start at 0, and Mandatory and Read_Only
    ''' start as False. Zero is an ordinary stored value here, and the class does not check for it.
    ''' </summary>
    Private m_EnvironmentVariable As Integer
    Private m_IdHelp As Integer
    Private m_Mandatory As Boolean
    Private m_ReadOnly As Boolean

    Public Overloads Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property
    Public Overloads Property ProcedureId() As Integer
        Get
            Return m_ProcedureId
        End Get
        Set(ByVal Value As Integer)
            m_ProcedureId = Value
        End Set
    End Property

    Public Overloads Property Type() As String
        Get
            Return m_Type
        End Get
        Set(ByVal Value As String)
            m_Type = Value
        End Set
    End Property

    Public Overloads Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property
    Public Overloads Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property
    Public Overloads Property FieldType() As String
        Get
            Return m_FieldType
        End Get
        Set(ByVal Value As String)
            m_FieldType = Value
        End Set
    End Property
    Public Overloads Property Comparator() As String
        Get
            Return m_Comparator
        End Get
        Set(ByVal Value As String)
            m_Comparator = Value
        End Set
    End Property
    Public Overloads Property DefaultValue() As String
        Get
            Return m_DefaultValue
        End Get
        Set(ByVal Value As String)
            m_DefaultValue = Value
        End Set
    End Property
    Public Overloads Property EnvironmentVariable() As Integer
        Get
            Return m_EnvironmentVariable
        End Get
        Set(ByVal Value As Integer)
            m_EnvironmentVariable = Value
        End Set
    End Property
    Public Overloads Property IdHelp() As Integer
        Get
            Return m_IdHelp
        End Get
        Set(ByVal Value As Integer)
            m_IdHelp = Value
        End Set
    End Property
    Public Overloads Property Mandatory() As Boolean
        Get
            Return m_Mandatory
        End Get
        Set(ByVal Value As Boolean)
            m_Mandatory = Value
        End Set
    End Property

    Public Overloads Property Read_Only() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            m_ReadOnly = Value
        End Set
    End Property

End Class
End Namespace
