' Holds one record of names, RFC, address, contact and account-code fields in private fields
' exposed by get/set properties, plus two auto-properties, Observaciones and ValInterna, at the
' end. FieldName gives a name string per field, and the nested eRFCType enum types the RFCType
' property. Option Strict and Option Explicit are on, so every conversion in the file must be
' explicit, which is why the postal-code default is written as CStr(0). No property validates,
' cleans or derives a value; each stores exactly what it is given.
Option Strict On
Option Explicit On
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Utils.DTypeConversion
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Utils.DFile

Namespace eBook.EntityObjects.DefaultBooks

    Public Class CLS_SupplierInfo
        Private m_Id As Integer
        Private m_Clave As String = ""
        Private m_RFC As String = ""
        Private m_NombreComercial As String = ""
        Private m_RazonSocial As String = ""
        Private m_Calle As String = ""
        ''' <summary>
        ''' CStr(0) makes the default "0" rather than "", so CodigoPostal on a new instance reads
        ''' "0" while the other address strings read empty.
        ''' </summary>
        Private m_CodigoPostal As String = CStr(0)
        Private m_NoExterior As String = ""
        Private m_NoInterior As String = ""
        Private m_Referencia As String = ""
        Private m_Colonia As String = ""
        Private m_Localidad As String = ""
        Private m_Municipio As String = ""
        Private m_Estado As String = ""
        Private m_Pais As String = ""
        Private m_Web As String = ""
        ''' <summary>
        ''' Integer fields start at 0 and m_IsActive at False. m_IdEstado is a number that nothing
        ''' here keeps in step with the m_Estado text.
        ''' </summary>
        Private m_IdEstado As Integer
        Private m_EmpresaPadre As Integer
        Private m_IsActive As Boolean
        ''' <summary>
        ''' With no initialiser, m_RFCType holds the enum's zero value, so RFCType reads National on
        ''' a new instance.
        ''' </summary>
        Private m_RFCType As eRFCType
        Private m_CoreBusinessId As Integer
        Private m_ExecutiveId As Integer
        Private m_MarketSegmentId As Integer
        Private m_Email As String = ""
        Private m_Fax As String = ""
        ''' <summary>
        ''' m_ParentId and m_EmpresaPadre are separate Integers; setting ParentId does not change
        ''' EmpresaPadre, and the reverse holds too.
        ''' </summary>
        Private m_ParentId As Integer
        Private m_Telefono As String = ""
        Private m_Telefono2 As String = ""
        Private m_CveCtaContable As String = ""
        Private m_CveCtaContableExtra As String = ""
        Private m_CveDeptoContableExtra As String = ""

#Region "Propiedades"

        ''' <summary>
        ''' Has a constant for most properties, with some differences. EmpresaPadre has none, and
        ''' IdPais has no matching property here, while the auto-properties Observaciones and
        ''' ValInterna do have constants. Id maps to the lower-case "num_doc".
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const Clave As String = "Clave"
            Public Const RFC As String = "RFC"
            Public Const NombreComercial As String = "NombreComercial"
            Public Const RazonSocial As String = "RazonSocial"
            Public Const Calle As String = "Calle"
            Public Const NoExterior As String = "NoExterior"
            Public Const NoInterior As String = "NoInterior"
            Public Const Referencia As String = "Referencia"
            Public Const Colonia As String = "Colonia"
            Public Const Localidad As String = "Localidad"
            Public Const Municipio As String = "Municipio"
            Public Const Estado As String = "Estado"
            Public Const Pais As String = "Pais"
            Public Const Telefono As String = "Telefono"
            Public Const Telefono2 As String = "Telefono2"
            Public Const Fax As String = "Fax"
            Public Const Web As String = "Web"
            Public Const IdPais As String = "IdPais"
            Public Const IdEstado As String = "IdEstado"
            Public Const CodigoPostal As String = "CodigoPostal"
            Public Const ParentId As String = "ParentId"
            Public Const IsActive As String = "IsActive"
            Public Const RFCType As String = "RFCType"
            Public Const CoreBusinessId As String = "CoreBusinessId"
            Public Const ExecutiveId As String = "ExecutiveId"
            Public Const MarketSegmentId As String = "MarketSegmentId"
            Public Const Email As String = "Email"
            Public Const CveCtaContable As String = "CveCtaContable"
            Public Const CveCtaContableExtra As String = "CveCtaContableExtra"
            Public Const CveDeptoContableExtra As String = "CveDeptoContableExtra"
            Public Const Observaciones As String = "Observaciones"
            Public Const ValInterna As String = "ValInterna"
        End Class

#End Region

#Region "Opciones generales de información"

        ''' <summary>
        ''' Id starts at 0, and like every value in the class it is stored with no check for zero or
        ''' negative numbers.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        Public Property Clave() As String
            Get
                Return m_Clave
            End Get
            Set(ByVal Value As String)
                m_Clave = Value
            End Set
        End Property

        ''' <summary>
        ''' RFC is kept exactly as given, without the trimming and dash removal of
        ''' CLS_CompaniaInfo.Rfc, so the same code may be stored with or without separators.
        ''' </summary>
        Public Property RFC() As String
            Get
                Return m_RFC
            End Get
            Set(ByVal Value As String)
                m_RFC = Value
            End Set
        End Property

        Public Property NombreComercial() As String
            Get
                Return m_NombreComercial
            End Get
            Set(ByVal Value As String)
                m_NombreComercial = Value
            End Set
        End Property

        Public Property RazonSocial() As String
            Get
                Return m_RazonSocial
            End Get
            Set(ByVal Value As String)
                m_RazonSocial = Value
            End Set
        End Property

#End Region

#Region "Dirección del cliente"

        ''' <summary>
        ''' Calle and the other address strings start as "" and accept any text, including Nothing.
        ''' </summary>
        Public Property Calle() As String
            Get
                Return m_Calle
            End Get
            Set(ByVal Value As String)
                m_Calle = Value
            End Set
        End Property

        ''' <summary>
        ''' CodigoPostal is text, so leading zeros survive. A caller that sets it to "" replaces the
        ''' "0" default with an empty string.
        ''' </summary>
        Public Property CodigoPostal() As String
            Get
                Return m_CodigoPostal
            End Get
            Set(ByVal Value As String)
                m_CodigoPostal = Value
            End Set
        End Property

        ''' <summary>
        ''' NoExterior and NoInterior are strings, so a value such as 12-B is stored as given.
        ''' </summary>
        Public Property NoExterior() As String
            Get
                Return m_NoExterior
            End Get
            Set(ByVal Value As String)
                m_NoExterior = Value
            End Set
        End Property

        Public Property NoInterior() As String
            Get
                Return m_NoInterior
            End Get
            Set(ByVal Value As String)
                m_NoInterior = Value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Return m_Referencia
            End Get
            Set(ByVal Value As String)
                m_Referencia = Value
            End Set
        End Property

        Public Property Colonia() As String
            Get
                Return m_Colonia
            End Get
            Set(ByVal Value As String)
                m_Colonia = Value
            End Set
        End Property

        Public Property Localidad() As String
            Get
                Return m_Localidad
            End Get
            Set(ByVal Value As String)
                m_Localidad = Value
            End Set
        End Property

        Public Property Municipio() As String
            Get
                Return m_Municipio
            End Get
            Set(ByVal Value As String)
                m_Municipio = Value
            End Set
        End Property

        Public Property Estado() As String
            Get
                Return m_Estado
            End Get
            Set(ByVal Value As String)
                m_Estado = Value
            End Set
        End Property

        Public Property Pais() As String
            Get
                Return m_Pais
            End Get
            Set(ByVal Value As String)
                m_Pais = Value
            End Set
        End Property

        ''' <summary>
        ''' Web is stored as text with no format check and starts as "".
        ''' </summary>
        Public Property Web() As String
            Get
                Return m_Web
            End Get
            Set(ByVal Value As String)
                m_Web = Value
            End Set
        End Property

        ''' <summary>
        ''' IdEstado holds only what a caller sets; it is not looked up from Estado.
        ''' </summary>
        Public Property IdEstado() As Integer
            Get
                Return m_IdEstado
            End Get
            Set(ByVal Value As Integer)
                m_IdEstado = Value
            End Set
        End Property

        Public Property EmpresaPadre() As Integer
            Get
                Return m_EmpresaPadre
            End Get
            Set(ByVal Value As Integer)
                m_EmpresaPadre = Value
            End Set
        End Property

#End Region

#Region "Propiedades de contacto"

        ''' <summary>
        ''' IsActive reads False on a new instance because Boolean defaults to False.
        ''' </summary>
        Public Property IsActive() As Boolean
            Get
                Return m_IsActive
            End Get
            Set(ByVal Value As Boolean)
                m_IsActive = Value
            End Set
        End Property

        ''' <summary>
        ''' RFCType uses the nested enum, so outside this class its type is written
        ''' CLS_SupplierInfo.eRFCType. Under Option Strict, assigning an Integer needs an explicit
        ''' conversion: CType(1, eRFCType), for example, gives Foreigner.
        ''' </summary>
        Public Property RFCType() As eRFCType
            Get
                Return m_RFCType
            End Get
            Set(ByVal Value As eRFCType)
                m_RFCType = Value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' CoreBusinessId, ExecutiveId and MarketSegmentId are plain Integers that start at 0, and
        ''' nothing here checks that they refer to existing entries.
        ''' </summary>
        Public Property CoreBusinessId() As Integer
            Get
                Return m_CoreBusinessId
            End Get
            Set(ByVal Value As Integer)
                m_CoreBusinessId = Value
            End Set
        End Property

        Public Property ExecutiveId() As Integer
            Get
                Return m_ExecutiveId
            End Get
            Set(ByVal Value As Integer)
                m_ExecutiveId = Value
            End Set
        End Property

        Public Property MarketSegmentId() As Integer
            Get
                Return m_MarketSegmentId
            End Get
            Set(ByVal Value As Integer)
                m_MarketSegmentId = Value
            End Set
        End Property

        ''' <summary>
        ''' National is 0 and Foreigner is 1. Because an enum variable defaults to 0, renumbering
        ''' these members would change what an unset RFCType means, and stored numbers would map to
        ''' different members.
        ''' </summary>
        Public Enum eRFCType
            National = 0
            Foreigner = 1
        End Enum

        ''' <summary>
        ''' Email, Fax, Telefono and Telefono2 are free text with no format check, and each starts
        ''' as "".
        ''' </summary>
        Public Property Email() As String
            Get
                Return m_Email
            End Get
            Set(ByVal Value As String)
                m_Email = Value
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

        Public Property ParentId() As Integer
            Get
                Return m_ParentId
            End Get
            Set(ByVal Value As Integer)
                m_ParentId = Value
            End Set
        End Property

        Public Property Telefono() As String
            Get
                Return m_Telefono
            End Get
            Set(ByVal Value As String)
                m_Telefono = Value
            End Set
        End Property

        Public Property Telefono2() As String
            Get
                Return m_Telefono2
            End Get
            Set(ByVal Value As String)
                m_Telefono2 = Value
            End Set
        End Property

        ''' <summary>
        ''' The three Cve fields are independent strings; CveCtaContableExtra and
        ''' CveDeptoContableExtra are not derived from CveCtaContable.
        ''' </summary>
        Public Property CveCtaContable() As String
            Get
                Return m_CveCtaContable
            End Get
            Set(ByVal Value As String)
                m_CveCtaContable = Value
            End Set
        End Property

        Public Property CveCtaContableExtra() As String
            Get
                Return m_CveCtaContableExtra
            End Get
            Set(ByVal Value As String)
                m_CveCtaContableExtra = Value
            End Set
        End Property

        Public Property CveDeptoContableExtra() As String
            Get
                Return m_CveDeptoContableExtra
            End Get
            Set(ByVal Value As String)
                m_CveDeptoContableExtra = Value
            End Set
        End Property

        ''' <summary>
        ''' Observaciones and ValInterna are auto-properties with no initialiser, so they return
        ''' Nothing on a new instance, unlike the "" defaults of the fields at the top.
        ''' </summary>
        Property Observaciones As String

        Property ValInterna As String

    End Class

End Namespace
