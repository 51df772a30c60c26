' Carries one employee record in memory through private backing fields, several auto-properties,
' and get/set pairs that pass values straight through. FieldName supplies the string name for each
' of them. FechaInicioRelLaboral is the only property with logic: it stores its date as round-trip
' text and parses that text back on every read. No member validates or links one value to another,
' so the properties can be set in any order and none of them changes another.
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer
Imports System.Globalization

Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_EmployeeInfo

#Region "Atributos"

        ''' <summary>
        ''' m_Id starts at 0 because Integer fields default to zero, and nothing in this class
        ''' treats 0 specially.
        ''' </summary>
        Dim m_Id As Integer
        Dim m_RFC As String = ""
        ''' <summary>
        ''' RazonSocial, RFCEmpresa, RegistroPatronal, MetodoDePago and EstatusMigracionZalbeno are
        ''' auto-properties. Their strings start as Nothing, unlike the m_ text fields, which are
        ''' seeded with "". Code that trims or concatenates them has to allow for Nothing.
        ''' </summary>
        Property RazonSocial As String
        Dim m_Nombre As String = ""
        Property RFCEmpresa As String
        Property RegistroPatronal As String
        Dim m_Curp As String = ""
        Dim m_NumSeguridadSocial As String = ""
        ''' <summary>
        ''' Holds the start date as text rather than as a Date. Only the FechaInicioRelLaboral
        ''' setter writes it, so it is always either "" or a round-trip "o" string.
        ''' </summary>
        Dim m_FechaInicioRelLaboral As String = ""
        Dim m_Antiguedad As String = ""
        Dim m_TipoContrato As String = ""
        Dim m_Sindicalizado As String = ""
        Dim m_TipoJornada As String = ""
        Dim m_TipoRegimen As String = ""
        Dim m_NumEmpleado As String = ""
        Dim m_Departamento As String = ""
        Dim m_Puesto As String = ""
        Dim m_RiesgoPuesto As String = ""
        Dim m_PeriodicidadPago As String = ""
        Property MetodoDePago As String
        Dim m_Banco As String = ""
        Dim m_CuentaBancaria As String = ""
        ''' <summary>
        ''' Both salary fields are Decimal and start at 0, so an unset salary cannot be told apart
        ''' from a real zero.
        ''' </summary>
        Dim m_SalarioBaseCotApor As Decimal = 0
        Dim m_SalarioDiarioIntegrado As Decimal = 0
        Dim m_ClaveEntFed As String = ""
        ''' <summary>
        ''' Unlike the text fields above, this field and the m_CLAVE_ fields have no initialiser and
        ''' start as Nothing. AgrupadorSAT and the CLAVE_ properties therefore return Nothing until
        ''' they are assigned.
        ''' </summary>
        Dim m_AgrupadorSAT As String
        Property EstatusMigracionZalbeno As Boolean
        Dim m_CLAVE_EMPRESA As String
        Dim m_CLAVE_SUCURSAL As String
        Dim m_CLAVE_DEPARTAMENTO As String
        Dim m_CLAVE_PUESTO As String
        Dim m_CLAVE_CENTROC As String

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Gives the string name for each field. Every property in the class, including the
        ''' auto-properties, has a constant here with the same spelling. Id is the exception in
        ''' form: its value is the lower-case "num_doc", unlike the "NUM_DOC" used by CLS_BankInfo
        ''' and CLS_CompaniaInfo.
        ''' </summary>
        Public Class FieldName
            Public Const Id As String = "num_doc"
            Public Const RFC As String = "RFC"
            Public Const RazonSocial As String = "RazonSocial"
            Public Const Nombre As String = "Nombre"
            Public Const RFCEmpresa As String = "RFCEmpresa"
            Public Const RegistroPatronal As String = "RegistroPatronal"
            Public Const Curp As String = "Curp"
            Public Const NumSeguridadSocial As String = "NumSeguridadSocial"
            Public Const FechaInicioRelLaboral As String = "FechaInicioRelLaboral"
            Public Const Antiguedad As String = "Antiguedad"
            Public Const TipoContrato As String = "TipoContrato"
            Public Const Sindicalizado As String = "Sindicalizado"
            Public Const TipoJornada As String = "TipoJornada"
            Public Const TipoRegimen As String = "TipoRegimen"
            Public Const NumEmpleado As String = "NumEmpleado"
            Public Const Departamento As String = "Departamento"
            Public Const Puesto As String = "Puesto"
            Public Const RiesgoPuesto As String = "RiesgoPuesto"
            Public Const PeriodicidadPago As String = "PeriodicidadPago"
            Public Const MetodoDePago As String = "MetodoDePago"
            Public Const Banco As String = "Banco"
            Public Const CuentaBancaria As String = "CuentaBancaria"
            Public Const SalarioBaseCotApor As String = "SalarioBaseCotApor"
            Public Const SalarioDiarioIntegrado As String = "SalarioDiarioIntegrado"
            Public Const ClaveEntFed As String = "ClaveEntFed"
            Public Const AgrupadorSAT As String = "AgrupadorSAT"
            Public Const EstatusMigracionZalbeno As String = "EstatusMigracionZalbeno"
            Public Const CLAVE_EMPRESA As String = "CLAVE_EMPRESA"
            Public Const CLAVE_SUCURSAL As String = "CLAVE_SUCURSAL"
            Public Const CLAVE_DEPARTAMENTO As String = "CLAVE_DEPARTAMENTO"
            Public Const CLAVE_PUESTO As String = "CLAVE_PUESTO"
            Public Const CLAVE_CENTROC As String = "CLAVE_CENTROC"
        End Class

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Like the other plain properties in this class, Id passes the value straight through with
        ''' no range check, so 0 or a negative number is stored as given.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal Value As Integer)
                m_Id = Value
            End Set
        End Property

        ''' <summary>
        ''' RFC is stored and returned exactly as given. Unlike CLS_CompaniaInfo.Rfc, it gets no
        ''' trimming and no removal of dashes or spaces.
        ''' </summary>
        Public Property RFC() As String
            Get
                Return m_RFC
            End Get
            Set(ByVal Value As String)
                m_RFC = Value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Return m_Nombre
            End Get
            Set(ByVal Value As String)
                m_Nombre = Value
            End Set
        End Property

        Public Property Curp() As String
            Get
                Return m_Curp
            End Get
            Set(ByVal Value As String)
                m_Curp = Value
            End Set
        End Property

        Public Property NumSeguridadSocial() As String
            Get
                Return m_NumSeguridadSocial
            End Get
            Set(ByVal Value As String)
                m_NumSeguridadSocial = Value
            End Set
        End Property

        ''' <summary>
        ''' Exposed as a Date while stored as a String, so callers never see the text form, and
        ''' parsing runs again on every read.
        ''' </summary>
        Public Property FechaInicioRelLaboral() As Date
            Get
                ' An empty or Nothing backing string yields Nothing, which for a Date is
                ' Date.MinValue. A new instance therefore reports Date.MinValue, and callers must
                ' compare against that value to detect an unset date.
                If String.IsNullOrEmpty(m_FechaInicioRelLaboral) Then Return Nothing
                ' RoundtripKind restores the DateTimeKind that the "o" format wrote. A Utc value
                ' comes back as Utc, a Local value as Local, and an Unspecified value as
                ' Unspecified, so a value read back has the same kind it was written with.
                Return Date.Parse(m_FechaInicioRelLaboral, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
            End Get
            Set(ByVal Value As Date)
                ' Setting Date.MinValue stores a non-empty "o" string. After that, the getter
                ' parses the string instead of taking the empty branch, though the result is the
                ' same value.
                m_FechaInicioRelLaboral = Value.ToString("o", CultureInfo.InvariantCulture)
            End Set
        End Property

        ''' <summary>
        ''' Antiguedad is held as text and is not computed from FechaInicioRelLaboral; this class
        ''' does not keep the two in step.
        ''' </summary>
        Public Property Antiguedad() As String
            Get
                Return m_Antiguedad
            End Get
            Set(ByVal Value As String)
                m_Antiguedad = Value
            End Set
        End Property

        Public Property TipoContrato() As String
            Get
                Return m_TipoContrato
            End Get
            Set(ByVal Value As String)
                m_TipoContrato = Value
            End Set
        End Property

        ''' <summary>
        ''' Held as free text rather than as a Boolean, so any string is accepted, and a new
        ''' instance holds "".
        ''' </summary>
        Public Property Sindicalizado() As String
            Get
                Return m_Sindicalizado
            End Get
            Set(ByVal Value As String)
                m_Sindicalizado = Value
            End Set
        End Property

        Public Property TipoJornada() As String
            Get
                Return m_TipoJornada
            End Get
            Set(ByVal Value As String)
                m_TipoJornada = Value
            End Set
        End Property

        Public Property TipoRegimen() As String
            Get
                Return m_TipoRegimen
            End Get
            Set(ByVal Value As String)
                m_TipoRegimen = Value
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

        Public Property Departamento() As String
            Get
                Return m_Departamento
            End Get
            Set(ByVal Value As String)
                m_Departamento = Value
            End Set
        End Property

        Public Property Puesto() As String
            Get
                Return m_Puesto
            End Get
            Set(ByVal Value As String)
                m_Puesto = Value
            End Set
        End Property

        Public Property RiesgoPuesto() As String
            Get
                Return m_RiesgoPuesto
            End Get
            Set(ByVal Value As String)
                m_RiesgoPuesto = Value
            End Set
        End Property

        Public Property PeriodicidadPago() As String
            Get
                Return m_PeriodicidadPago
            End Get
            Set(ByVal Value As String)
                m_PeriodicidadPago = Value
            End Set
        End Property

        Public Property Banco() As String
            Get
                Return m_Banco
            End Get
            Set(ByVal Value As String)
                m_Banco = Value
            End Set
        End Property

        Public Property CuentaBancaria() As String
            Get
                Return m_CuentaBancaria
            End Get
            Set(ByVal Value As String)
                m_CuentaBancaria = Value
            End Set
        End Property

        ''' <summary>
        ''' Decimal keeps exact base-10 amounts, so a value such as 123.45 is stored without binary
        ''' rounding. No scale or sign check is applied.
        ''' </summary>
        Public Property SalarioBaseCotApor() As Decimal
            Get
                Return m_SalarioBaseCotApor
            End Get
            Set(ByVal Value As Decimal)
                m_SalarioBaseCotApor = Value
            End Set
        End Property

        ''' <summary>
        ''' Independent of SalarioBaseCotApor; neither property is derived from the other.
        ''' </summary>
        Public Property SalarioDiarioIntegrado() As Decimal
            Get
                Return m_SalarioDiarioIntegrado
            End Get
            Set(ByVal Value As Decimal)
                m_SalarioDiarioIntegrado = Value
            End Set
        End Property

        Public Property ClaveEntFed() As String
            Get
                Return m_ClaveEntFed
            End Get
            Set(ByVal Value As String)
                m_ClaveEntFed = Value
            End Set
        End Property

        Public Property AgrupadorSAT() As String
            Get
                Return m_AgrupadorSAT
            End Get
            Set(ByVal Value As String)
                m_AgrupadorSAT = Value
            End Set
        End Property

        ''' <summary>
        ''' The five CLAVE_ properties are independent strings, and setting one does not clear or
        ''' check any of the others.
        ''' </summary>
        Public Property CLAVE_EMPRESA() As String
            Get
                Return m_CLAVE_EMPRESA
            End Get
            Set(ByVal Value As String)
                m_CLAVE_EMPRESA = Value
            End Set
        End Property
        Public Property CLAVE_SUCURSAL() As String
            Get
                Return m_CLAVE_SUCURSAL
            End Get
            Set(ByVal Value As String)
                m_CLAVE_SUCURSAL = Value
            End Set
        End Property
        Public Property CLAVE_DEPARTAMENTO() As String
            Get
                Return m_CLAVE_DEPARTAMENTO
            End Get
            Set(ByVal Value As String)
                m_CLAVE_DEPARTAMENTO = Value
            End Set
        End Property
        Public Property CLAVE_PUESTO() As String
            Get
                Return m_CLAVE_PUESTO
            End Get
            Set(ByVal Value As String)
                m_CLAVE_PUESTO = Value
            End Set
        End Property
        Public Property CLAVE_CENTROC() As String
            Get
                Return m_CLAVE_CENTROC
            End Get
            Set(ByVal Value As String)
                m_CLAVE_CENTROC = Value
            End Set
        End Property


#End Region

    End Class
End Namespace
