' Stores what is needed to open a database connection for a named program and program section:
' server, database, user name, password and database type. Each property passes straight through
' to its backing field. FieldName lists the storage column for each property.
Namespace eBook.EntityObjects.InternalBooks
''' <summary>
''' Define las propiedades y atributos para este tipo de libro.
''' </summary>
Public Class CLS_DatabaseConnectionInfo
    Private m_Id As Integer
    ''' <summary>
    ''' The string fields start as empty strings, so an instance that was never filled returns ""
    ''' for every text property.
    ''' </summary>
    Private m_ProgramName As String = ""
    Private m_ProgramSectionName As String = ""
    Private m_DatabaseType As eDatabaseType
    Private m_Server As String = ""
    Private m_Database As String = ""
    Private m_UserName As String = ""
    Private m_Password As String = ""

    ''' <summary>
    ''' All three members share the value 0, so they compare equal and are interchangeable. Calling
    ''' ToString on the value may return any of the three names, so code should compare values
    ''' rather than names. A new instance's DatabaseType already holds this value.
    ''' </summary>
    Public Enum eDatabaseType
        SQL = 0
        SQLServer = SQL
        _SqlServer = SQL
    End Enum
    ''' <summary>
    ''' Help class with database field names
    ''' </summary>
    Public Class FieldName
        ''' <summary>
        ''' Every column name except the Id column "num_doc" carries an "e" prefix, so the property
        ''' names cannot be used directly as column names.
        ''' </summary>
        Public Const Id As String = "num_doc"
        Public Const ProgramName As String = "eProgramName"
        Public Const ProgramSectionName As String = "eProgramSectionName"
        Public Const DatabaseType As String = "eDatabaseType"
        Public Const Server As String = "eServer"
        Public Const Database As String = "eDatabase"
        Public Const UserName As String = "eUserName"
        Public Const Password As String = "ePassword"
    End Class

#Region "Properties"
    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property ProgramName() As String
        Get
            Return m_ProgramName
        End Get
        Set(value As String)
            m_ProgramName = value
        End Set
    End Property

    Public Property ProgramSectionName() As String
        Get
            Return m_ProgramSectionName
        End Get
        Set(value As String)
            m_ProgramSectionName = value
        End Set
    End Property

    Public Property DatabaseType() As eDatabaseType
        Get
            Return m_DatabaseType
        End Get
        Set(value As eDatabaseType)
            m_DatabaseType = value
        End Set
    End Property

    Public Property Server() As String
        Get
            Return m_Server
        End Get
        Set(value As String)
            m_Server = value
        End Set
    End Property

    Public Property Database() As String
        Get
            Return m_Database
        End Get
        Set(value As String)
            m_Database = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return m_UserName
        End Get
        Set(value As String)
            m_UserName = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(value As String)
            m_Password = value
        End Set
    End Property
#End Region

End Class
End Namespace
