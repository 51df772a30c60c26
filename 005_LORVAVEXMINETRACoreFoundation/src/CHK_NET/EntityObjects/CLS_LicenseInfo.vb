' Holds one license record as plain settable fields. Nothing here derives one field from another:
' Status is not computed from ExpirationDate, and VerificationDate is only what a caller last
' assigned. The two enums are declared at the end of the class and are also used by
' CLS_LocalLicenseInfo. ClientType borrows CLS_ClientInfo.eClientType, so a client's type can be
' copied in with its meaning unchanged.
Namespace CHK_NET.EntityObjects

    Public Class CLS_LicenseInfo

#Region " Members "

        ''' <summary>
        ''' Integer fields start at 0. MaximumProjects and MaximumUsers accept any Integer,
        ''' negatives included, because no bound is checked here.
        ''' </summary>
        Private m_Id As Integer
        ''' <summary>
        ''' String fields default to "", so reading an unassigned key, code or answer yields an
        ''' empty string, not Nothing.
        ''' </summary>
        Private m_SerialKey As String = ""
        Private m_ClientId As Integer
        ''' <summary>
        ''' All three dates start at 1/1/0001, so an unset ExpirationDate or VerificationDate is
        ''' earlier than any real date.
        ''' </summary>
        Private m_CreationDate As Date
        Private m_ExpirationDate As Date
        Private m_MaximumProjects As Integer
        Private m_MaximumUsers As Integer
        Private m_Status As eStatus
        Private m_VerificationDate As Date
        ''' <summary>
        ''' Backs the LicenseType property. The field and property names differ, so trace m_Type
        ''' when following where the type is kept.
        ''' </summary>
        Private m_Type As eType
        Private m_LicenseKey As String = ""
        ''' <summary>
        ''' Booleans start False, so a new record has Initial, IsLibrary and IsMaster all False.
        ''' </summary>
        Private m_Initial As Boolean
        Private m_SecurityCode As String = ""
        Private m_Email As String = ""
        Private m_SecretQuestion As String = ""
        Private m_SecretAnswer As String = ""
        Private m_IsLibrary As Boolean
        Private m_LibraryName As String = ""
        Private m_Comment As String = ""
        Private m_IsMaster As Boolean
        ''' <summary>
        ''' Starts as Normal (0) and uses the same numbers as CLS_ClientInfo.
        ''' </summary>
        Private m_ClientType As CLS_ClientInfo.eClientType

#End Region

#Region " Properties "

        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        Public Property SerialKey() As String
            Get
                Return m_SerialKey
            End Get
            Set(ByVal Value As String)
                m_SerialKey = Value
            End Set
        End Property

        Public Property ClientId() As Integer
            Get
                Return m_ClientId
            End Get
            Set(ByVal Value As Integer)
                m_ClientId = Value
            End Set
        End Property

        Public Property CreationDate() As Date
            Get
                Return m_CreationDate
            End Get
            Set(ByVal Value As Date)
                m_CreationDate = Value
            End Set
        End Property

        Public Property ExpirationDate() As Date
            Get
                Return m_ExpirationDate
            End Get
            Set(ByVal Value As Date)
                m_ExpirationDate = Value
            End Set
        End Property

        Public Property MaximumProjects() As Integer
            Get
                Return m_MaximumProjects
            End Get
            Set(ByVal Value As Integer)
                m_MaximumProjects = Value
            End Set
        End Property

        Public Property MaximumUsers() As Integer
            Get
                Return m_MaximumUsers
            End Get
            Set(ByVal Value As Integer)
                m_MaximumUsers = Value
            End Set
        End Property

        Public Property Status() As eStatus
            Get
                Return m_Status
            End Get
            Set(ByVal Value As eStatus)
                m_Status = Value
            End Set
        End Property

        Public Property VerificationDate() As Date
            Get
                Return m_VerificationDate
            End Get
            Set(ByVal Value As Date)
                m_VerificationDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Exposes m_Type under a different name. Its enum, eType, is declared at the end of the
        ''' class.
        ''' </summary>
        Public Property LicenseType() As eType
            Get
                Return m_Type
            End Get
            Set(ByVal Value As eType)
                m_Type = Value
            End Set
        End Property

        Public Property LicenseKey() As String
            Get
                Return m_LicenseKey
            End Get
            Set(ByVal Value As String)
                m_LicenseKey = Value
            End Set
        End Property

        Public Property Initial() As Boolean
            Get
                Return m_Initial
            End Get
            Set(ByVal Value As Boolean)
                m_Initial = Value
            End Set
        End Property

        Public Property SecurityCode() As String
            Get
                Return m_SecurityCode
            End Get
            Set(ByVal Value As String)
                m_SecurityCode = Value
            End Set
        End Property

        Public Property Email() As String
            Get
                Return m_Email
            End Get
            Set(ByVal Value As String)
                m_Email = Value
            End Set
        End Property

        Public Property SecretQuestion() As String
            Get
                Return m_SecretQuestion
            End Get
            Set(ByVal Value As String)
                m_SecretQuestion = Value
            End Set
        End Property

        Public Property SecretAnswer() As String
            Get
                Return m_SecretAnswer
            End Get
            Set(ByVal Value As String)
                m_SecretAnswer = Value
            End Set
        End Property

        Public Property IsLibrary() As Boolean
            Get
                Return m_IsLibrary
            End Get
            Set(ByVal Value As Boolean)
                m_IsLibrary = Value
            End Set
        End Property

        Public Property LibraryName() As String
            Get
                Return m_LibraryName
            End Get
            Set(ByVal Value As String)
                m_LibraryName = Value
            End Set
        End Property

        Public Property Comment() As String
            Get
                Return m_Comment
            End Get
            Set(ByVal Value As String)
                m_Comment = Value
            End Set
        End Property

        Public Property IsMaster() As Boolean
            Get
                Return m_IsMaster
            End Get
            Set(ByVal Value As Boolean)
                m_IsMaster = Value
            End Set
        End Property

        Public Property ClientType() As CLS_ClientInfo.eClientType
            Get
                Return m_ClientType
            End Get
            Set(ByVal Value As CLS_ClientInfo.eClientType)
                m_ClientType = Value
            End Set
        End Property

#End Region

#Region " Enumerations "

        ''' <summary>
        ''' A new record reads Active (0) because that is the default, even when no ExpirationDate
        ''' has been set. Code holding a status as an integer relies on Active being 0 and Expired
        ''' being 1.
        ''' </summary>
        Public Enum eStatus
            Active = 0
            Expired = 1
        End Enum

        ''' <summary>
        ''' Demo is 0, so an unassigned LicenseType reads as Demo. Definitive has to be set
        ''' explicitly.
        ''' </summary>
        Public Enum eType
            Demo = 0
            Definitive = 1
        End Enum

#End Region

    End Class

End Namespace
