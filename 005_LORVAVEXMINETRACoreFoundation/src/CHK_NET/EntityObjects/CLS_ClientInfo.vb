' Holds one client record as plain settable fields, with FieldName giving key text for each field
' and eClientType giving the client kind. Nothing here reads or writes a data source. The
' properties only store what callers assign. CLS_LicenseInfo and CLS_LocalLicenseInfo both type
' their ClientType with this class's eClientType, so its numbers mean the same thing in all three
' records.
Namespace CHK_NET.EntityObjects

    Public Class CLS_ClientInfo

#Region " FieldNames "

        ''' <summary>
        ''' Holds constants only, read through the class name, as in CLS_ClientInfo.FieldName.Code,
        ''' so no instance is needed and the empty constructor adds nothing. All eleven constants
        ''' share their identifier with a property of this class, but the key texts do not follow
        ''' the property names, so match them by identifier.
        ''' </summary>
        Public Class FieldName

            Public Const Id As String = "ID"
            Public Const Code As String = "CVE_CLIENTE"
            Public Const Name As String = "NOMBRE"
            Public Const Address As String = "DIRECCION"
            Public Const Email As String = "CORREO"
            Public Const Password As String = "PASSWORD"
            Public Const Comments As String = "COMO"
            Public Const CreationDate As String = "FHA_ALTA"
            Public Const ParentId As String = "CVE_PADRE"
            Public Const ClientType As String = "TIPO_CLIENTE"
            Public Const PhoneNumber As String = "TELEFONO"

            Public Sub New()
            End Sub

        End Class

#End Region

#Region " Enumerations "

        ''' <summary>
        ''' The numbers are explicit, so any code or data holding a client type as an integer relies
        ''' on Normal being 0 and Reseller being 1. A new instance reads Normal because 0 is the
        ''' default.
        ''' </summary>
        Public Enum eClientType
            Normal = 0
            Reseller = 1
        End Enum

#End Region

#Region " Members "

        ''' <summary>
        ''' Id and ParentId start at 0.
        ''' </summary>
        Private m_Id As Integer
        ''' <summary>
        ''' Text fields start as empty strings, so an unassigned property returns "" rather than
        ''' Nothing. The setters store whatever they get, Nothing included.
        ''' </summary>
        Private m_Code As String = ""
        Private m_Name As String = ""
        Private m_Address As String = ""
        Private m_Email As String = ""
        Private m_Password As String = ""
        Private m_Comments As String = ""
        ''' <summary>
        ''' When unset, this is Date's default of 1/1/0001 00:00, which compares earlier than any
        ''' real date.
        ''' </summary>
        Private m_CreationDate As Date
        Private m_ParentId As Integer
        Private m_ClientType As eClientType
        Private m_PhoneNumber As String = ""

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

        Public Property Code() As String
            Get
                Return m_Code
            End Get
            Set(ByVal Value As String)
                m_Code = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal Value As String)
                m_Name = Value
            End Set
        End Property

        Public Property Address() As String
            Get
                Return m_Address
            End Get
            Set(ByVal Value As String)
                m_Address = Value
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

        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal Value As String)
                m_Password = Value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return m_Comments
            End Get
            Set(ByVal Value As String)
                m_Comments = Value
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

        Public Property ParentId() As Integer
            Get
                Return m_ParentId
            End Get
            Set(ByVal Value As Integer)
                m_ParentId = Value
            End Set
        End Property

        Public Property ClientType() As eClientType
            Get
                Return m_ClientType
            End Get
            Set(ByVal Value As eClientType)
                m_ClientType = Value
            End Set
        End Property

        Public Property PhoneNumber() As String
            Get
                Return m_PhoneNumber
            End Get
            Set(ByVal Value As String)
                m_PhoneNumber = Value
            End Set
        End Property

#End Region

    End Class

End Namespace
