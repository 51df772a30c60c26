' Carries one user record tied to an employee number. The backing fields are grouped at the top,
' the get/set properties copy values in and out unchanged, and FieldName holds a name constant for
' each property. ClaveCliente and EnvioAutomatico break this layout by declaring their backing
' fields beside their properties at the end. No property validates, cleans or links its value to
' another, so callers may set them in any order.
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer

Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_EmployeeUserInfo

#Region "Atributos"

        ''' <summary>
        ''' Integer fields start at 0 and Boolean fields at False, so m_IsActive reads False on a
        ''' new instance until a caller sets it.
        ''' </summary>
        Dim m_Id As Integer
        Dim m_RFC As String = ""
        Dim m_NumEmpleado As String = ""
        Dim m_ClientId As Integer
        Dim m_IsActive As Boolean
        Dim m_IsWhoDecides As Boolean
        ''' <summary>
        ''' The text fields from here to m_UserName are seeded with "", so their properties return
        ''' Nothing only if a caller assigns Nothing.
        ''' </summary>
        Dim m_City As String = ""
        Dim m_District As String = ""
        Dim m_Email As String = ""
        ''' <summary>
        ''' Extension is an Integer, while FaxExtension is a String, so leading zeros survive only
        ''' in FaxExtension. A value such as 0042 can only be kept as 42 here.
        ''' </summary>
        Dim m_Extension As Integer
        Dim m_Fax As String = ""
        Dim m_FaxExtension As String = ""
        Dim m_Name As String = ""
        Dim m_Password As String = ""
        Dim m_Position As String = ""
        Dim m_PostCode As String = ""
        Dim m_StateId As Integer
        Dim m_Street As String = ""
        Dim m_Telephone As String = ""
        Dim m_Telephone2 As String = ""
        Dim m_UserName As String = ""
        ''' <summary>
        ''' m_DirectoryCode, m_Empresa and m_Notas have no initialiser, so DirectoryCode, Empresa
        ''' and Notas return Nothing until set, unlike the text fields above.
        ''' </summary>
        Dim m_DirectoryCode As String
        Dim m_Empresa As String
        Dim m_Notas As String
        ''' <summary>
        ''' AdminUser is an Integer rather than a Boolean like IsActive and IsWhoDecides, so it can
        ''' carry any whole number; nothing here limits it to 0 or 1.
        ''' </summary>
        Dim m_AdminUser As Integer


#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Every property has a constant here with the same spelling, and Id maps to the lower-case
        ''' "num_doc". The constants are plain strings that do not follow a property rename, so any
        ''' rename must change both together.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const RFC As String = "RFC"
            Public Const NumEmpleado As String = "NumEmpleado"
            Public Const ClientId As String = "ClientId"
            Public Const IsActive As String = "IsActive"
            Public Const IsWhoDecides As String = "IsWhoDecides"
            Public Const City As String = "City"
            Public Const District As String = "District"
            Public Const Email As String = "Email"
            Public Const Extension As String = "Extension"
            Public Const Fax As String = "Fax"
            Public Const FaxExtension As String = "FaxExtension"
            Public Const Name As String = "Name"
            Public Const Password As String = "Password"
            Public Const Position As String = "Position"
            Public Const PostCode As String = "PostCode"
            Public Const StateId As String = "StateId"
            Public Const Street As String = "Street"
            Public Const Telephone As String = "Telephone"
            Public Const Telephone2 As String = "Telephone2"
            Public Const UserName As String = "UserName"
            Public Const DirectoryCode As String = "DirectoryCode"
            Public Const Empresa As String = "Empresa"
            Public Const Notas As String = "Notas"
            Public Const AdminUser As String = "AdminUser"
            Public Const ClaveCliente As String = "ClaveCliente"
            Public Const EnvioAutomatico As String = "EnvioAutomatico"
        End Class

#End Region

#Region "Propiedades"

        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        ''' <summary>
        ''' RFC is kept exactly as given, with none of the trimming that CLS_CompaniaInfo applies to
        ''' its Rfc.
        ''' </summary>
        Public Property RFC() As String
            Get
                Return m_RFC
            End Get
            Set(ByVal Value As String)
                m_RFC = Value
            End Set
        End Property

        Public Property NumEmpleado() As String
            Get
                Return m_NumEmpleado
            End Get
            Set(ByVal Value As String)
                m_NumEmpleado = Value
            End Set
        End Property

        ''' <summary>
        ''' ClientId is a plain Integer that a new instance holds as 0. This class does not check
        ''' that it refers to an existing record.
        ''' </summary>
        Public Property ClientId() As Integer
            Get
                Return m_ClientId
            End Get
            Set(ByVal Value As Integer)
                m_ClientId = Value
            End Set
        End Property

        ''' <summary>
        ''' IsActive and IsWhoDecides are separate flags: both may be True, both False, or one of
        ''' each, and neither setter touches the other.
        ''' </summary>
        Public Property IsActive() As Boolean
            Get
                Return m_IsActive
            End Get
            Set(ByVal Value As Boolean)
                m_IsActive = Value
            End Set
        End Property

        Public Property IsWhoDecides() As Boolean
            Get
                Return m_IsWhoDecides
            End Get
            Set(ByVal Value As Boolean)
                m_IsWhoDecides = Value
            End Set
        End Property

        ''' <summary>
        ''' City, District, Street and PostCode are independent strings. Because PostCode is text, a
        ''' code such as 00123 keeps its leading zeros.
        ''' </summary>
        Public Property City() As String
            Get
                Return m_City
            End Get
            Set(ByVal Value As String)
                m_City = Value
            End Set
        End Property

        Public Property District() As String
            Get
                Return m_District
            End Get
            Set(ByVal Value As String)
                m_District = Value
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

        Public Property Extension() As Integer
            Get
                Return m_Extension
            End Get
            Set(ByVal Value As Integer)
                m_Extension = Value
            End Set
        End Property

        Public Property Fax() As String
            Get
                Return m_Fax
            End Get
            Set(ByVal Value As String)
                m_Fax = Value
            End Set
        End Property

        Public Property FaxExtension() As String
            Get
                Return m_FaxExtension
            End Get
            Set(ByVal Value As String)
                m_FaxExtension = Value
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

        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal Value As String)
                m_Password = Value
            End Set
        End Property

        Public Property Position() As String
            Get
                Return m_Position
            End Get
            Set(ByVal Value As String)
                m_Position = Value
            End Set
        End Property

        Public Property PostCode() As String
            Get
                Return m_PostCode
            End Get
            Set(ByVal Value As String)
                m_PostCode = Value
            End Set
        End Property

        ''' <summary>
        ''' StateId is a number while the address fields are strings, and nothing here keeps StateId
        ''' consistent with any state name.
        ''' </summary>
        Public Property StateId() As Integer
            Get
                Return m_StateId
            End Get
            Set(ByVal Value As Integer)
                m_StateId = Value
            End Set
        End Property

        Public Property Street() As String
            Get
                Return m_Street
            End Get
            Set(ByVal Value As String)
                m_Street = Value
            End Set
        End Property

        Public Property Telephone() As String
            Get
                Return m_Telephone
            End Get
            Set(ByVal Value As String)
                m_Telephone = Value
            End Set
        End Property

        Public Property Telephone2() As String
            Get
                Return m_Telephone2
            End Get
            Set(ByVal Value As String)
                m_Telephone2 = Value
            End Set
        End Property

        ''' <summary>
        ''' UserName is independent of Name and Email, so setting one does not fill in the others.
        ''' </summary>
        Public Property UserName() As String
            Get
                Return m_UserName
            End Get
            Set(ByVal Value As String)
                m_UserName = Value
            End Set
        End Property

        Public Property DirectoryCode() As String
            Get
                Return m_DirectoryCode
            End Get
            Set(ByVal Value As String)
                m_DirectoryCode = Value
            End Set
        End Property

        ''' <summary>
        ''' Empresa is free text with no link to ClientId, so the two can disagree.
        ''' </summary>
        Public Property Empresa() As String
            Get
                Return m_Empresa
            End Get
            Set(ByVal Value As String)
                m_Empresa = Value
            End Set
        End Property
        Public Property Notas() As String
            Get
                Return m_Notas
            End Get
            Set(ByVal Value As String)
                m_Notas = Value
            End Set
        End Property
        Public Property AdminUser() As Integer
            Get
                Return m_AdminUser
            End Get
            Set(ByVal Value As Integer)
                m_AdminUser = Value
            End Set
        End Property

        ''' <summary>
        ''' Seeded with String.Empty, which equals "", so ClaveCliente behaves like the seeded text
        ''' fields above rather than like the fields that start as Nothing.
        ''' </summary>
        Private _ClaveCliente As String = String.Empty
        Public Property ClaveCliente() As String
            Get
                Return _ClaveCliente
            End Get
            Set(ByVal Value As String)
                _ClaveCliente = Value
            End Set
        End Property

        ''' <summary>
        ''' The explicit False matches the Boolean default, so EnvioAutomatico reads False on a new
        ''' instance, just as IsActive does.
        ''' </summary>
        Private _EnvioAutomatico As Boolean = False
        Public Property EnvioAutomatico() As Boolean
            Get
                Return _EnvioAutomatico
            End Get
            Set(ByVal Value As Boolean)
                _EnvioAutomatico = Value
            End Set
        End Property
#End Region

    End Class
End Namespace
