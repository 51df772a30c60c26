' Holds one project's settings as plain settable fields. There are four groups of server,
' database, user and password text (Password, Welravia, Ebook and Minetra), plus identity, key,
' serial, license, library and version fields. FieldName supplies key text for most of these, and
' the summaries on it record where the two sides differ. No method connects to or validates
' anything: every property returns exactly what was assigned. Nothing bundles a group's four
' properties, so callers read them one by one.
Imports System

Namespace CHK_NET.EntityObjects

    Public Class CLS_ProjectInfo

#Region " FieldNames "

        ''' <summary>
        ''' The constants do not match the properties one for one. There are Config constants but
        ''' Welravia properties. ProjectId has a constant but no property. ClientId,
        ''' ConfigurationName, ImageName, IdSerial, Comment and the Library fields have no constant.
        ''' </summary>
        Public Class FieldName

            ''' <summary>
            ''' Id is keyed by CVE_ENC here, while CLS_ClientInfo keys its Id by ID. The same
            ''' property name therefore maps to different key text in different classes.
            ''' </summary>
            Public Const Id As String = "CVE_ENC"
            ''' <summary>
            ''' The text matches CLS_ClientInfo.FieldName.CreationDate.
            ''' </summary>
            Public Const CreationDate As String = "FHA_ALTA"
            Public Const ProjectId As String = "PROJECTID"
            Public Const ProjectKey As String = "PROJECTKEY"
            Public Const ProjectCode As String = "PROJECTCODE"
            Public Const ProjectName As String = "PROJECTNAME"
            Public Const EbookDatabase As String = "EBOOKDATABASE"
            Public Const EbookPassword As String = "EBOOKPASSWORD"
            Public Const EbookServer As String = "EBOOKSERVER"
            Public Const EbookUser As String = "EBOOKUSER"
            ''' <summary>
            ''' No property in this class is named Config. The connection properties without a
            ''' matching constant are the Welravia ones.
            ''' </summary>
            Public Const ConfigDatabase As String = "CONFIGDATABASE"
            Public Const ConfigPassword As String = "CONFIGPASSWORD"
            Public Const ConfigServer As String = "CONFIGSERVER"
            Public Const ConfigUser As String = "CONFIGUSER"
            ''' <summary>
            ''' The Password constants match PasswordDatabase, PasswordPassword, PasswordServer and
            ''' PasswordUser by identifier, and the Ebook constants above match the Ebook properties
            ''' the same way.
            ''' </summary>
            Public Const PasswordDatabase As String = "PASSWORDDATABASE"
            Public Const PasswordPassword As String = "PASSWORDPASSWORD"
            Public Const PasswordServer As String = "PASSWORDSERVER"
            Public Const PasswordUser As String = "PASSWORDUSER"
            ''' <summary>
            ''' Match the four Minetra properties by identifier.
            ''' </summary>
            Public Const MinetraDatabase As String = "MINETRADATABASE"
            Public Const MinetraPassword As String = "MINETRAPASSWORD"
            Public Const MinetraServer As String = "MINETRASERVER"
            Public Const MinetraUser As String = "MINETRAUSER"
            ''' <summary>
            ''' The LicenseObjectId property is backed by m_LicenceObjectId, spelled with a c.
            ''' Searching for the field by the property's spelling will not find it.
            ''' </summary>
            Public Const LicenseObjectId As String = "LICENSEOBJECTID"
            Public Const LicenseSerial As String = "LICENSESERIAL"
            Public Const Consecutivo As String = "CONSECUTIVO"
            ''' <summary>
            ''' Every other constant that has a property shares its identifier exactly. This one
            ''' differs from the Exe_Version property by an underscore.
            ''' </summary>
            Public Const ExeVersion As String = "EXE_VERSION"

            Public Sub New()
            End Sub

        End Class

#End Region

#Region " Memebers "

        ''' <summary>
        ''' Id and ClientId start at 0.
        ''' </summary>
        Private m_Id As Integer
        Private m_ClientId As Integer
        ''' <summary>
        ''' The Password, Welravia and Ebook connection fields are laid out by part: servers, then
        ''' databases, users and passwords. The Minetra group is declared separately below. All of
        ''' them start as empty strings.
        ''' </summary>
        Private m_PasswordServer As String = ""
        Private m_WelraviaServer As String = ""
        Private m_EbookServer As String = ""

        Private m_PasswordDatabase As String = ""
        Private m_WelraviaDatabase As String = ""
        Private m_EbookDatabase As String = ""


        ''' <summary>
        ''' Differs in case from the other Password fields, which VB ignores. The PasswordUser
        ''' property reads and writes it.
        ''' </summary>
        Private m_PassWordUser As String = ""
        Private m_WelraviaUser As String = ""
        Private m_EbookUser As String = ""


        Private m_PasswordPassword As String = ""
        Private m_WelraviaPassword As String = ""
        Private m_EbookPassword As String = ""


        Private m_ConfigurationName As String = ""
        ''' <summary>
        ''' Starts at 1/1/1900, not Date's default of 1/1/0001 as in the other entity classes. An
        ''' unset CreationDate here reads 1/1/1900, so a test for an unset value must compare with
        ''' that date.
        ''' </summary>
        Private m_CreationDate As Date = #1/1/1900#
        Private m_ImageName As String = ""
        ''' <summary>
        ''' IdSerial is an Integer starting at 0. LicenseSerial is a separate String field that
        ''' starts empty.
        ''' </summary>
        Private m_IdSerial As Integer
        Private m_Comment As String = ""

        Private m_ProjectKey As String = ""
        ''' <summary>
        ''' LibraryCategory starts at 0 and LibraryPrice at 0D. Decimal keeps base-ten amounts
        ''' exact, so 0.1D + 0.2D equals 0.3D, which does not hold for Double.
        ''' </summary>
        Private m_LibraryCategory As Integer
        Private m_LibraryPrice As Decimal
        Private m_LibraryName As String = ""

        ''' <summary>
        ''' This is the only string field in the class without an initializer, so Exe_Version is
        ''' Nothing, not "", until assigned.
        ''' </summary>
        Private m_Exe_Version As String
        Private m_LicenceObjectId As String = ""
        Private m_LicenseSerial As String = ""
        Private m_ProjectName As String = ""
        Private m_ProjectCode As String = ""
        Private m_MinetraServer As String = ""
        Private m_MinetraUser As String = ""
        Private m_MinetraPassword As String = ""
        Private m_MinetraDatabase As String = ""
        ''' <summary>
        ''' Starts at 0 and takes any Integer. Nothing in this class increments it.
        ''' </summary>
        Private m_Consecutivo As Integer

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

        Public Property ClientId() As Integer
            Get
                Return m_ClientId
            End Get
            Set(ByVal Value As Integer)
                m_ClientId = Value
            End Set
        End Property

        Public Property PasswordServer() As String
            Get
                Return m_PasswordServer
            End Get
            Set(ByVal Value As String)
                m_PasswordServer = Value
            End Set
        End Property

        Public Property WelraviaServer() As String
            Get
                Return m_WelraviaServer
            End Get
            Set(ByVal Value As String)
                m_WelraviaServer = Value
            End Set
        End Property

        Public Property EbookServer() As String
            Get
                Return m_EbookServer
            End Get
            Set(ByVal Value As String)
                m_EbookServer = Value
            End Set
        End Property

        Public Property PasswordDatabase() As String
            Get
                Return m_PasswordDatabase
            End Get
            Set(ByVal Value As String)
                m_PasswordDatabase = Value
            End Set
        End Property

        Public Property WelraviaDatabase() As String
            Get
                Return m_WelraviaDatabase
            End Get
            Set(ByVal Value As String)
                m_WelraviaDatabase = Value
            End Set
        End Property

        Public Property EbookDatabase() As String
            Get
                Return m_EbookDatabase
            End Get
            Set(ByVal Value As String)
                m_EbookDatabase = Value
            End Set
        End Property

        ''' <summary>
        ''' Backed by m_PassWordUser.
        ''' </summary>
        Public Property PasswordUser() As String
            Get
                Return m_PassWordUser
            End Get
            Set(ByVal Value As String)
                m_PassWordUser = Value
            End Set
        End Property

        Public Property WelraviaUser() As String
            Get
                Return m_WelraviaUser
            End Get
            Set(ByVal Value As String)
                m_WelraviaUser = Value
            End Set
        End Property

        Public Property EbookUser() As String
            Get
                Return m_EbookUser
            End Get
            Set(ByVal Value As String)
                m_EbookUser = Value
            End Set
        End Property

        Public Property PasswordPassword() As String
            Get
                Return m_PasswordPassword
            End Get
            Set(ByVal Value As String)
                m_PasswordPassword = Value
            End Set
        End Property

        Public Property WelraviaPassword() As String
            Get
                Return m_WelraviaPassword
            End Get
            Set(ByVal Value As String)
                m_WelraviaPassword = Value
            End Set
        End Property

        Public Property EbookPassword() As String
            Get
                Return m_EbookPassword
            End Get
            Set(ByVal Value As String)
                m_EbookPassword = Value
            End Set
        End Property

        Public Property ConfigurationName() As String
            Get
                Return m_ConfigurationName
            End Get
            Set(ByVal Value As String)
                m_ConfigurationName = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns 1/1/1900 until a date is assigned.
        ''' </summary>
        Public Property CreationDate() As Date
            Get
                Return m_CreationDate
            End Get
            Set(ByVal Value As Date)
                m_CreationDate = Value
            End Set
        End Property

        Public Property ImageName() As String
            Get
                Return m_ImageName
            End Get
            Set(ByVal Value As String)
                m_ImageName = Value
            End Set
        End Property

        Public Property IdSerial() As Integer
            Get
                Return m_IdSerial
            End Get
            Set(ByVal Value As Integer)
                m_IdSerial = Value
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

        Public Property ProjectKey() As String
            Get
                Return m_ProjectKey
            End Get
            Set(ByVal Value As String)
                m_ProjectKey = Value
            End Set
        End Property

        Public Property LibraryCategory() As Integer
            Get
                Return m_LibraryCategory
            End Get
            Set(ByVal Value As Integer)
                m_LibraryCategory = Value
            End Set
        End Property

        Public Property LibraryPrice() As Decimal
            Get
                Return m_LibraryPrice
            End Get
            Set(ByVal Value As Decimal)
                m_LibraryPrice = Value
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

        ''' <summary>
        ''' May return Nothing, because its field has no initializer.
        ''' </summary>
        Public Property Exe_Version() As String
            Get
                Return m_Exe_Version
            End Get
            Set(ByVal Value As String)
                m_Exe_Version = Value
            End Set
        End Property

        ''' <summary>
        ''' Typed as String, so the value is kept as text exactly as assigned, leading zeros and
        ''' spaces included.
        ''' </summary>
        Public Property LicenseObjectId() As String
            Get
                Return m_LicenceObjectId
            End Get
            Set(ByVal Value As String)
                m_LicenceObjectId = Value
            End Set
        End Property

        Public Property LicenseSerial() As String
            Get
                Return m_LicenseSerial
            End Get
            Set(ByVal Value As String)
                m_LicenseSerial = Value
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

        Public Property ProjectCode() As String
            Get
                Return m_ProjectCode
            End Get
            Set(ByVal Value As String)
                m_ProjectCode = Value
            End Set
        End Property

        Public Property MinetraServer() As String
            Get
                Return m_MinetraServer
            End Get
            Set(ByVal Value As String)
                m_MinetraServer = Value
            End Set
        End Property

        Public Property MinetraUser() As String
            Get
                Return m_MinetraUser
            End Get
            Set(ByVal Value As String)
                m_MinetraUser = Value
            End Set
        End Property

        Public Property MinetraPassword() As String
            Get
                Return m_MinetraPassword
            End Get
            Set(ByVal Value As String)
                m_MinetraPassword = Value
            End Set
        End Property

        Public Property MinetraDatabase() As String
            Get
                Return m_MinetraDatabase
            End Get
            Set(ByVal Value As String)
                m_MinetraDatabase = Value
            End Set
        End Property

        Public Property Consecutivo() As Integer
            Get
                Return m_Consecutivo
            End Get
            Set(ByVal Value As Integer)
                m_Consecutivo = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
