' Holds a license snapshot whose values are keyed by the texts FIELD01 to FIELD14 in FieldName.
' There is one constant per property, numbered in the order the members are declared. The
' properties only store and return values, and nothing here reads, writes or checks the snapshot.
' Status, type and client type reuse the enums of CLS_LicenseInfo and CLS_ClientInfo, so numbers
' copied between these classes keep their meaning.
Imports System

Namespace CHK_NET.EntityObjects

    Public Class CLS_LocalLicenseInfo

#Region " FieldNames "

        ''' <summary>
        ''' The key texts give no hint of their property, so the constant identifier is the only
        ''' link between them. All fourteen constants match a property by identifier. Reassigning
        ''' the texts would change which property a key refers to.
        ''' </summary>
        Public Class FieldName

            Public Const LicenseId As String = "FIELD01"
            Public Const ClientId As String = "FIELD02"
            Public Const ClientType As String = "FIELD03"
            Public Const ProjectId As String = "FIELD04"
            Public Const ProjectName As String = "FIELD05"
            Public Const ExpirationDate As String = "FIELD06"
            Public Const MaxProjects As String = "FIELD07"
            Public Const MaxUsers As String = "FIELD08"
            Public Const LicenseStatus As String = "FIELD09"
            Public Const LastVerification As String = "FIELD10"
            Public Const LicenseType As String = "FIELD11"
            Public Const LicenseCode As String = "FIELD12"
            Public Const IsLibrary As String = "FIELD13"
            Public Const ProductVersion As String = "FIELD14"

            Public Sub New()
            End Sub

        End Class

#End Region

#Region " Members "

        ''' <summary>
        ''' LicenseId, ClientId and ProjectId start at 0.
        ''' </summary>
        Private m_LicenseId As Integer
        Private m_ClientId As Integer
        ''' <summary>
        ''' Starts as Normal (0), the enum default.
        ''' </summary>
        Private m_ClientType As CLS_ClientInfo.eClientType
        Private m_ProjectId As Integer
        ''' <summary>
        ''' Unlike CLS_LicenseInfo, the string fields here have no initializer. ProjectName,
        ''' LicenseCode and ProductVersion are therefore Nothing until assigned, and calling a
        ''' string method on them before then throws.
        ''' </summary>
        Private m_ProjectName As String
        ''' <summary>
        ''' ExpirationDate and LastVerification both start at 1/1/0001, which is earlier than any
        ''' real date.
        ''' </summary>
        Private m_ExpirationDate As Date
        ''' <summary>
        ''' MaxProjects and MaxUsers start at 0 and take any Integer; no bound is enforced here.
        ''' </summary>
        Private m_MaxProjects As Integer
        Private m_MaxUsers As Integer
        ''' <summary>
        ''' Starts as Active (0), and LicenseType starts as Demo (0), since these are the enum
        ''' defaults.
        ''' </summary>
        Private m_LicenseStatus As CLS_LicenseInfo.eStatus
        Private m_LastVerification As Date
        Private m_LicenseType As CLS_LicenseInfo.eType
        Private m_LicenseCode As String
        ''' <summary>
        ''' Starts False.
        ''' </summary>
        Private m_IsLibrary As Boolean
        Private m_ProductVersion As String

#End Region

#Region " Properties "

        Public Property LicenseId() As Integer
            Get
                Return m_LicenseId
            End Get
            Set(ByVal Value As Integer)
                m_LicenseId = Value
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

        Public Property ClientType() As CLS_ClientInfo.eClientType
            Get
                Return m_ClientType
            End Get
            Set(ByVal Value As CLS_ClientInfo.eClientType)
                m_ClientType = Value
            End Set
        End Property

        Public Property ProjectId() As Integer
            Get
                Return m_ProjectId
            End Get
            Set(ByVal Value As Integer)
                m_ProjectId = Value
            End Set
        End Property

        Public Property ProjectName() As String
            Get
                Return m_ProjectName
            End Get
            Set(ByVal Value As String)
                m_ProjectName = Value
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

        Public Property MaxProjects() As Integer
            Get
                Return m_MaxProjects
            End Get
            Set(ByVal Value As Integer)
                m_MaxProjects = Value
            End Set
        End Property

        Public Property MaxUsers() As Integer
            Get
                Return m_MaxUsers
            End Get
            Set(ByVal Value As Integer)
                m_MaxUsers = Value
            End Set
        End Property

        Public Property LicenseStatus() As CLS_LicenseInfo.eStatus
            Get
                Return m_LicenseStatus
            End Get
            Set(ByVal Value As CLS_LicenseInfo.eStatus)
                m_LicenseStatus = Value
            End Set
        End Property

        Public Property LastVerification() As Date
            Get
                Return m_LastVerification
            End Get
            Set(ByVal Value As Date)
                m_LastVerification = Value
            End Set
        End Property

        Public Property LicenseType() As CLS_LicenseInfo.eType
            Get
                Return m_LicenseType
            End Get
            Set(ByVal Value As CLS_LicenseInfo.eType)
                m_LicenseType = Value
            End Set
        End Property

        Public Property LicenseCode() As String
            Get
                Return m_LicenseCode
            End Get
            Set(ByVal Value As String)
                m_LicenseCode = Value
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
        Public Property ProductVersion() As String
            Get
                Return m_ProductVersion
            End Get
            Set(ByVal Value As String)
                m_ProductVersion = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
